using System;

namespace gardaLor
{
    #region Event Sink Helpers (for multi-cast events)

    //------------------------------------------------------------
	//    IRealTimeFeedManagerEvents_EventProvider
	//------------------------------------------------------------
	internal sealed partial class IRealTimeFeedManagerEvents_EventProvider : 
		IRealTimeFeedManagerEvents_Event, 
		System.IDisposable
	{
		#region Member Variables

		// The connection point container that we will ask for our connection point
		System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		// The sink helpers that wrap this subscribers interface and advise the CP
		System.Collections.ArrayList m_aEventSinkHelpers;

		// The event connection point, established in order to expose 
		// COM standard event semantics for both IDispatch and VTABLE sink interfaces.
		System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		#endregion Member Variables

		#region Structors

		// Initialize the connection point for advise.
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint cp = null;
			Guid tmpGuid;

			// Identifies the event interface this provider connects to. It must match the
			// interface the sink helper implements, or Advise will reject the sink.
			tmpGuid = new Guid(new byte[]{
											 0x27, 0xF8, 0x49, 0x05, 0xF4, 0xB3, 0xC8, 0x4F, 0x83, 0xCE, 0xFB, 0xF6, 0xE5, 0x46, 0x4F, 0x49
										 });

			// Asks the source object for the connection point of the outgoing interface whose ID
			// is built just above. If the source does not expose that interface, the call fails
			// and the exception leaves the add method with nothing subscribed.
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out cp);
			m_ConnectionPoint = cp;
			// The list is created only here, together with the connection point. A null list
			// therefore means no connection point is held and every remove call does nothing.
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		#endregion Structors

		#region IRealTimeFeedManagerEvents_Event Implementation

		/// <summary>
		/// Each add creates its own sink helper and its own Advise cookie, even when other events
		/// of the same interface are already subscribed. Adding the same handler twice yields two
		/// sinks, and the handler then runs twice per event.
		/// </summary>
		public void add_RealTimeFeedChanged(IRealTimeFeedManagerEvents_RealTimeFeedChangedEventHandler handler)
		{

			// Locks on the provider instance itself, so add, remove and lazy initialization never
			// interleave across threads. Any outside code that locks this same object also
			// contends with them.
			System.Threading.Monitor.Enter(this);

			try
			{
				// do initialization the first time someone registers
				if (null == m_ConnectionPoint)
				{
					// Connecting lazily means a source with no subscribers is never asked for a
					// connection point. After the last remove this runs again, because the
					// connection point is set back to null.
					Init();
				}

				// create our sink helper
				IRealTimeFeedManagerEvents_SinkHelper sinkHelper = new IRealTimeFeedManagerEvents_SinkHelper();

				// advise the CP
				m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

				// save off the handler
				sinkHelper.m_RealTimeFeedChangedDelegate = handler;

				// save off the helper
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				// Runs even when Init or Advise throws, so a failed subscription never leaves the
				// lock held.
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes at most one subscription: the first sink whose delegate for this event equals
		/// the handler. Delegate equality compares target and method, so a new delegate built from
		/// the same method on the same object still matches. Removing a handler that was never
		/// added, or removing before any add, does nothing.
		/// </summary>
		public void remove_RealTimeFeedChanged(IRealTimeFeedManagerEvents_RealTimeFeedChangedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{

				// go through and find the one with the matching handler
				if (null != m_aEventSinkHelpers)
				{
					// Captured before the loop. Because the loop breaks right after RemoveAt, the
					// count going stale never causes a read past the end.
					int numSinks = m_aEventSinkHelpers.Count;

					for (int i = 0; i < numSinks; i++)
					{

						IRealTimeFeedManagerEvents_SinkHelper sinkHelper = (IRealTimeFeedManagerEvents_SinkHelper)m_aEventSinkHelpers[i];

						// Sinks created for other events of this interface have this field set to
						// null and are skipped. Only the one sink that carries this handler is
						// matched.
						if (((null != sinkHelper.m_RealTimeFeedChangedDelegate)) && (sinkHelper.m_RealTimeFeedChangedDelegate.Equals(handler)))
						{
							// got it, kill it
							m_aEventSinkHelpers.RemoveAt(i);
							// The helper has already left the list by this point. If Unadvise
							// throws, the handler is no longer tracked, and the finally block
							// still releases the lock.
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

							// if that was the last sinkhelper, let's clean up
							if (1 == numSinks)
							{
								// release the connection point
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								// A count of one before removal means the list is now empty.
								// Dropping both fields returns the provider to its unconnected
								// state, so the next add calls Init for a fresh connection point.
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Stops after the first match, so a handler added twice must be
							// removed twice.
							break;
						}
					}
				}
			}
			finally
			{

				System.Threading.Monitor.Exit(this);
			}

		}


		/// <summary>
		/// Same subscription steps as the other add methods. Only the delegate field filled on the
		/// new sink differs, so that sink forwards this one event only.
		/// </summary>
		public void add_PositionUpdated(IRealTimeFeedManagerEvents_PositionUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{
				// do initialization the first time someone registers
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				// create our sink helper
				IRealTimeFeedManagerEvents_SinkHelper sinkHelper = new IRealTimeFeedManagerEvents_SinkHelper();

				// advise the CP
				m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

				// save off the handler
				sinkHelper.m_PositionUpdatedDelegate = handler;

				// save off the helper
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Matches only on the position delegate field, so removing here never disconnects a
		/// handler subscribed to another event.
		/// </summary>
		public void remove_PositionUpdated(IRealTimeFeedManagerEvents_PositionUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{

				// go through and find the one with the matching handler
				if (null != m_aEventSinkHelpers)
				{
					int numSinks = m_aEventSinkHelpers.Count;

					for (int i = 0; i < numSinks; i++)
					{

						IRealTimeFeedManagerEvents_SinkHelper sinkHelper = (IRealTimeFeedManagerEvents_SinkHelper)m_aEventSinkHelpers[i];

						if (((null != sinkHelper.m_PositionUpdatedDelegate)) && (sinkHelper.m_PositionUpdatedDelegate.Equals(handler)))
						{
							// got it, kill it
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

							// if that was the last sinkhelper, let's clean up
							if (1 == numSinks)
							{
								// release the connection point
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{

				System.Threading.Monitor.Exit(this);
			}

		}


		/// <summary>
		/// Subscribes one handler through its own new sink and cookie.
		/// </summary>
		public void add_MagneticVarianceUpdated(IRealTimeFeedManagerEvents_MagneticVarianceUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{
				// do initialization the first time someone registers
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				// create our sink helper
				IRealTimeFeedManagerEvents_SinkHelper sinkHelper = new IRealTimeFeedManagerEvents_SinkHelper();

				// advise the CP
				m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

				// save off the handler
				sinkHelper.m_MagneticVarianceUpdatedDelegate = handler;

				// save off the helper
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Drops the first sink whose magnetic variance delegate equals the handler.
		/// </summary>
		public void remove_MagneticVarianceUpdated(IRealTimeFeedManagerEvents_MagneticVarianceUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{

				// go through and find the one with the matching handler
				if (null != m_aEventSinkHelpers)
				{
					int numSinks = m_aEventSinkHelpers.Count;

					for (int i = 0; i < numSinks; i++)
					{

						IRealTimeFeedManagerEvents_SinkHelper sinkHelper = (IRealTimeFeedManagerEvents_SinkHelper)m_aEventSinkHelpers[i];

						if (((null != sinkHelper.m_MagneticVarianceUpdatedDelegate)) && (sinkHelper.m_MagneticVarianceUpdatedDelegate.Equals(handler)))
						{
							// got it, kill it
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

							// if that was the last sinkhelper, let's clean up
							if (1 == numSinks)
							{
								// release the connection point
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{

				System.Threading.Monitor.Exit(this);
			}

		}


		/// <summary>
		/// Subscribes one handler through its own new sink and cookie.
		/// </summary>
		public void add_GroundCourseUpdated(IRealTimeFeedManagerEvents_GroundCourseUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{
				// do initialization the first time someone registers
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				// create our sink helper
				IRealTimeFeedManagerEvents_SinkHelper sinkHelper = new IRealTimeFeedManagerEvents_SinkHelper();

				// advise the CP
				m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

				// save off the handler
				sinkHelper.m_GroundCourseUpdatedDelegate = handler;

				// save off the helper
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Drops the first sink whose ground course delegate equals the handler.
		/// </summary>
		public void remove_GroundCourseUpdated(IRealTimeFeedManagerEvents_GroundCourseUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{

				// go through and find the one with the matching handler
				if (null != m_aEventSinkHelpers)
				{
					int numSinks = m_aEventSinkHelpers.Count;

					for (int i = 0; i < numSinks; i++)
					{

						IRealTimeFeedManagerEvents_SinkHelper sinkHelper = (IRealTimeFeedManagerEvents_SinkHelper)m_aEventSinkHelpers[i];

						if (((null != sinkHelper.m_GroundCourseUpdatedDelegate)) && (sinkHelper.m_GroundCourseUpdatedDelegate.Equals(handler)))
						{
							// got it, kill it
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

							// if that was the last sinkhelper, let's clean up
							if (1 == numSinks)
							{
								// release the connection point
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{

				System.Threading.Monitor.Exit(this);
			}

		}


		/// <summary>
		/// Subscribes one handler through its own new sink and cookie.
		/// </summary>
		public void add_DopInfoUpdated(IRealTimeFeedManagerEvents_DopInfoUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{
				// do initialization the first time someone registers
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				// create our sink helper
				IRealTimeFeedManagerEvents_SinkHelper sinkHelper = new IRealTimeFeedManagerEvents_SinkHelper();

				// advise the CP
				m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

				// save off the handler
				sinkHelper.m_DopInfoUpdatedDelegate = handler;

				// save off the helper
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Drops the first sink whose DOP info delegate equals the handler.
		/// </summary>
		public void remove_DopInfoUpdated(IRealTimeFeedManagerEvents_DopInfoUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{

				// go through and find the one with the matching handler
				if (null != m_aEventSinkHelpers)
				{
					int numSinks = m_aEventSinkHelpers.Count;

					for (int i = 0; i < numSinks; i++)
					{

						IRealTimeFeedManagerEvents_SinkHelper sinkHelper = (IRealTimeFeedManagerEvents_SinkHelper)m_aEventSinkHelpers[i];

						if (((null != sinkHelper.m_DopInfoUpdatedDelegate)) && (sinkHelper.m_DopInfoUpdatedDelegate.Equals(handler)))
						{
							// got it, kill it
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

							// if that was the last sinkhelper, let's clean up
							if (1 == numSinks)
							{
								// release the connection point
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{

				System.Threading.Monitor.Exit(this);
			}

		}


		/// <summary>
		/// Subscribes one handler through its own new sink and cookie.
		/// </summary>
		public void add_SatelliteInfoUpdated(IRealTimeFeedManagerEvents_SatelliteInfoUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{
				// do initialization the first time someone registers
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				// create our sink helper
				IRealTimeFeedManagerEvents_SinkHelper sinkHelper = new IRealTimeFeedManagerEvents_SinkHelper();

				// advise the CP
				m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

				// save off the handler
				sinkHelper.m_SatelliteInfoUpdatedDelegate = handler;

				// save off the helper
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Drops the first sink whose satellite info delegate equals the handler.
		/// </summary>
		public void remove_SatelliteInfoUpdated(IRealTimeFeedManagerEvents_SatelliteInfoUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{

				// go through and find the one with the matching handler
				if (null != m_aEventSinkHelpers)
				{
					int numSinks = m_aEventSinkHelpers.Count;

					for (int i = 0; i < numSinks; i++)
					{

						IRealTimeFeedManagerEvents_SinkHelper sinkHelper = (IRealTimeFeedManagerEvents_SinkHelper)m_aEventSinkHelpers[i];

						if (((null != sinkHelper.m_SatelliteInfoUpdatedDelegate)) && (sinkHelper.m_SatelliteInfoUpdatedDelegate.Equals(handler)))
						{
							// got it, kill it
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

							// if that was the last sinkhelper, let's clean up
							if (1 == numSinks)
							{
								// release the connection point
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{

				System.Threading.Monitor.Exit(this);
			}

		}


		/// <summary>
		/// Subscribes one handler through its own new sink and cookie.
		/// </summary>
		public void add_DateTimeUpdated(IRealTimeFeedManagerEvents_DateTimeUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{
				// do initialization the first time someone registers
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				// create our sink helper
				IRealTimeFeedManagerEvents_SinkHelper sinkHelper = new IRealTimeFeedManagerEvents_SinkHelper();

				// advise the CP
				m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

				// save off the handler
				sinkHelper.m_DateTimeUpdatedDelegate = handler;

				// save off the helper
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Drops the first sink whose date and time delegate equals the handler.
		/// </summary>
		public void remove_DateTimeUpdated(IRealTimeFeedManagerEvents_DateTimeUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{

				// go through and find the one with the matching handler
				if (null != m_aEventSinkHelpers)
				{
					int numSinks = m_aEventSinkHelpers.Count;

					for (int i = 0; i < numSinks; i++)
					{

						IRealTimeFeedManagerEvents_SinkHelper sinkHelper = (IRealTimeFeedManagerEvents_SinkHelper)m_aEventSinkHelpers[i];

						if (((null != sinkHelper.m_DateTimeUpdatedDelegate)) && (sinkHelper.m_DateTimeUpdatedDelegate.Equals(handler)))
						{
							// got it, kill it
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

							// if that was the last sinkhelper, let's clean up
							if (1 == numSinks)
							{
								// release the connection point
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{

				System.Threading.Monitor.Exit(this);
			}

		}


		/// <summary>
		/// Subscribes one handler through its own new sink and cookie.
		/// </summary>
		public void add_DgpsInfoUpdated(IRealTimeFeedManagerEvents_DgpsInfoUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{
				// do initialization the first time someone registers
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				// create our sink helper
				IRealTimeFeedManagerEvents_SinkHelper sinkHelper = new IRealTimeFeedManagerEvents_SinkHelper();

				// advise the CP
				m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

				// save off the handler
				sinkHelper.m_DgpsInfoUpdatedDelegate = handler;

				// save off the helper
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Drops the first sink whose DGPS info delegate equals the handler.
		/// </summary>
		public void remove_DgpsInfoUpdated(IRealTimeFeedManagerEvents_DgpsInfoUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{

				// go through and find the one with the matching handler
				if (null != m_aEventSinkHelpers)
				{
					int numSinks = m_aEventSinkHelpers.Count;

					for (int i = 0; i < numSinks; i++)
					{

						IRealTimeFeedManagerEvents_SinkHelper sinkHelper = (IRealTimeFeedManagerEvents_SinkHelper)m_aEventSinkHelpers[i];

						if (((null != sinkHelper.m_DgpsInfoUpdatedDelegate)) && (sinkHelper.m_DgpsInfoUpdatedDelegate.Equals(handler)))
						{
							// got it, kill it
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

							// if that was the last sinkhelper, let's clean up
							if (1 == numSinks)
							{
								// release the connection point
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{

				System.Threading.Monitor.Exit(this);
			}

		}


		/// <summary>
		/// Subscribes one handler through its own new sink and cookie.
		/// </summary>
		public void add_ConnectionStatusUpdated(IRealTimeFeedManagerEvents_ConnectionStatusUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{
				// do initialization the first time someone registers
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				// create our sink helper
				IRealTimeFeedManagerEvents_SinkHelper sinkHelper = new IRealTimeFeedManagerEvents_SinkHelper();

				// advise the CP
				m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

				// save off the handler
				sinkHelper.m_ConnectionStatusUpdatedDelegate = handler;

				// save off the helper
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Drops the first sink whose connection status delegate equals the handler.
		/// </summary>
		public void remove_ConnectionStatusUpdated(IRealTimeFeedManagerEvents_ConnectionStatusUpdatedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{

				// go through and find the one with the matching handler
				if (null != m_aEventSinkHelpers)
				{
					int numSinks = m_aEventSinkHelpers.Count;

					for (int i = 0; i < numSinks; i++)
					{

						IRealTimeFeedManagerEvents_SinkHelper sinkHelper = (IRealTimeFeedManagerEvents_SinkHelper)m_aEventSinkHelpers[i];

						if (((null != sinkHelper.m_ConnectionStatusUpdatedDelegate)) && (sinkHelper.m_ConnectionStatusUpdatedDelegate.Equals(handler)))
						{
							// got it, kill it
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

							// if that was the last sinkhelper, let's clean up
							if (1 == numSinks)
							{
								// release the connection point
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{

				System.Threading.Monitor.Exit(this);
			}

		}

		#endregion IRealTimeFeedManagerEvents_Event Implementation

		#region IDisposable Members
		/// <summary>
		/// Stores the event source without contacting it. The cast throws InvalidCastException here
		/// if the object is not a connection point container.
		/// </summary>
		public IRealTimeFeedManagerEvents_EventProvider(object connectionPointContainer)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
		}

		/// <summary>
		/// Runs Finalize directly, then tells the garbage collector to skip it, so the finalizer
		/// work is not done a second time.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			System.GC.SuppressFinalize(this);
		}
		#endregion
	}

    #endregion Event Sink Helpers (for multi-cast events)

    #region Sink Helper's (for multi-cast events)

    //--------------------------------
	//    IRasterDataManagementEvents_SinkHelper
	//--------------------------------
	[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	public sealed class IRasterDataManagementEvents_SinkHelper : ESRI.ArcGIS.DataSourcesRaster.IRasterDataManagementEvents
	{
		/// <summary>
		/// Set only after Advise has returned. An event raised in that short gap finds this field
		/// null and is dropped.
		/// </summary>
		public IRasterDataManagementEvents_OnEventEventHandler m_OnEventDelegate = null;
		/// <summary>
		/// Cookie returned by Advise. Unadvise needs the same value to disconnect this sink.
		/// </summary>
		public int m_dwCookie = 0;

		internal IRasterDataManagementEvents_SinkHelper()
		{
		}

		/// <summary>
		/// Called by the COM source. If the handler throws, the exception goes back to the source
		/// instead of to other subscribers, because each handler has its own sink.
		/// </summary>
		public void OnEvent(string eventName, object value)
		{
			if (m_OnEventDelegate != null)
			{
				m_OnEventDelegate(eventName, value);
				return;
			}
		}
	}

    #endregion Sink Helper's (for multi-cast events)

    #region Event Sink Helpers (for multi-cast events)

    //------------------------------------------------------------
	//    IRasterDataManagementEvents_EventProvider
	//------------------------------------------------------------
	internal sealed partial class IRasterDataManagementEvents_EventProvider : 
		IRasterDataManagementEvents_Event, 
		System.IDisposable
	{
		#region Member Variables

		// The connection point container that we will ask for our connection point
		System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		// The sink helpers that wrap this subscribers interface and advise the CP
		System.Collections.ArrayList m_aEventSinkHelpers;

		// The event connection point, established in order to expose 
		// COM standard event semantics for both IDispatch and VTABLE sink interfaces.
		System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		#endregion Member Variables

		#region Structors

		// Initialize the connection point for advise.
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint cp = null;
			Guid tmpGuid;

			// Identifies the raster data management event interface, and must match the interface
			// implemented by its sink helper.
			tmpGuid = new Guid(new byte[]{
											 0x57, 0xC6, 0x01, 0x59, 0x6F, 0xD6, 0x40, 0x4C, 0x89, 0x76, 0x05, 0xB6, 0x63, 0xCB, 0x38, 0xE2
										 });

			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out cp);
			m_ConnectionPoint = cp;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		#endregion Structors

		#region IRasterDataManagementEvents_Event Implementation

		/// <summary>
		/// One new sink and cookie per call. The same handler added twice is invoked twice.
		/// </summary>
		public void add_OnEvent(IRasterDataManagementEvents_OnEventEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{
				// do initialization the first time someone registers
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				// create our sink helper
				IRasterDataManagementEvents_SinkHelper sinkHelper = new IRasterDataManagementEvents_SinkHelper();

				// advise the CP
				m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

				// save off the handler
				sinkHelper.m_OnEventDelegate = handler;

				// save off the helper
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes the first sink whose delegate equals the handler. When that was the last one,
		/// the connection point is released so a later add reconnects.
		/// </summary>
		public void remove_OnEvent(IRasterDataManagementEvents_OnEventEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{

				// go through and find the one with the matching handler
				if (null != m_aEventSinkHelpers)
				{
					int numSinks = m_aEventSinkHelpers.Count;

					for (int i = 0; i < numSinks; i++)
					{

						IRasterDataManagementEvents_SinkHelper sinkHelper = (IRasterDataManagementEvents_SinkHelper)m_aEventSinkHelpers[i];

						// Delegate equality compares target and method, so an equivalent delegate
						// also matches.
						if (((null != sinkHelper.m_OnEventDelegate)) && (sinkHelper.m_OnEventDelegate.Equals(handler)))
						{
							// got it, kill it
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

							// if that was the last sinkhelper, let's clean up
							if (1 == numSinks)
							{
								// release the connection point
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{

				System.Threading.Monitor.Exit(this);
			}

		}

		#endregion IRasterDataManagementEvents_Event Implementation

		#region IDisposable Members
		/// <summary>
		/// The cast fails here if the object does not expose connection points.
		/// </summary>
		public IRasterDataManagementEvents_EventProvider(object connectionPointContainer)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
		}

		/// <summary>
		/// Finalize is run directly, then suppressed so it is not run again.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			System.GC.SuppressFinalize(this);
		}
		#endregion
	}

    #endregion Event Sink Helpers (for multi-cast events)

    #region Sink Helper's (for multi-cast events)

    //--------------------------------
	//    IFeatureLayerSelectionEvents_SinkHelper
	//--------------------------------
	[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	public sealed class IFeatureLayerSelectionEvents_SinkHelper : ESRI.ArcGIS.Carto.IFeatureLayerSelectionEvents
	{
		/// <summary>
		/// Null until the provider assigns it after Advise. Until then, events are ignored.
		/// </summary>
		public IFeatureLayerSelectionEvents_FeatureLayerSelectionChangedEventHandler m_FeatureLayerSelectionChangedDelegate = null;
		public int m_dwCookie = 0;

		internal IFeatureLayerSelectionEvents_SinkHelper()
		{
		}

		/// <summary>
		/// Carries no arguments, so handlers must query the layer themselves to learn what the
		/// selection now holds.
		/// </summary>
		public void FeatureLayerSelectionChanged()
		{
			if (m_FeatureLayerSelectionChangedDelegate != null)
			{
				m_FeatureLayerSelectionChangedDelegate();
				return;
			}
		}
	}

    #endregion Sink Helper's (for multi-cast events)

    #region Event Sink Helpers (for multi-cast events)

    //------------------------------------------------------------
	//    IFeatureLayerSelectionEvents_EventProvider
	//------------------------------------------------------------
	internal sealed partial class IFeatureLayerSelectionEvents_EventProvider : 
		IFeatureLayerSelectionEvents_Event, 
		System.IDisposable
	{
		#region Member Variables

		// The connection point container that we will ask for our connection point
		System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		// The sink helpers that wrap this subscribers interface and advise the CP
		System.Collections.ArrayList m_aEventSinkHelpers;

		// The event connection point, established in order to expose 
		// COM standard event semantics for both IDispatch and VTABLE sink interfaces.
		System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		#endregion Member Variables

		#region Structors

		// Initialize the connection point for advise.
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint cp = null;
			Guid tmpGuid;

			// Identifies the feature layer selection event interface, and must match the interface
			// implemented by its sink helper.
			tmpGuid = new Guid(new byte[]{
											 0xBE, 0x17, 0x76, 0xB9, 0x52, 0x5A, 0xD3, 0x11, 0x9F, 0x6C, 0x00, 0xC0, 0x4F, 0x6B, 0xC8, 0x86
										 });

			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out cp);
			m_ConnectionPoint = cp;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		#endregion Structors

		#region IFeatureLayerSelectionEvents_Event Implementation

		/// <summary>
		/// One new sink and cookie per call, with the same lazy connect as the other providers.
		/// </summary>
		public void add_FeatureLayerSelectionChanged(IFeatureLayerSelectionEvents_FeatureLayerSelectionChangedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{
				// do initialization the first time someone registers
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				// create our sink helper
				IFeatureLayerSelectionEvents_SinkHelper sinkHelper = new IFeatureLayerSelectionEvents_SinkHelper();

				// advise the CP
				m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);

				// save off the handler
				sinkHelper.m_FeatureLayerSelectionChangedDelegate = handler;

				// save off the helper
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes the first equal handler. When it was the last one, the connection point is
		/// released and the list is cleared.
		/// </summary>
		public void remove_FeatureLayerSelectionChanged(IFeatureLayerSelectionEvents_FeatureLayerSelectionChangedEventHandler handler)
		{

			System.Threading.Monitor.Enter(this);

			try
			{

				// go through and find the one with the matching handler
				if (null != m_aEventSinkHelpers)
				{
					int numSinks = m_aEventSinkHelpers.Count;

					for (int i = 0; i < numSinks; i++)
					{

						IFeatureLayerSelectionEvents_SinkHelper sinkHelper = (IFeatureLayerSelectionEvents_SinkHelper)m_aEventSinkHelpers[i];

						if (((null != sinkHelper.m_FeatureLayerSelectionChangedDelegate)) && (sinkHelper.m_FeatureLayerSelectionChangedDelegate.Equals(handler)))
						{
							// got it, kill it
							m_aEventSinkHelpers.RemoveAt(i);
							// The helper is removed from the list before this call, so the helper
							// stays untracked even if Unadvise throws.
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

							// if that was the last sinkhelper, let's clean up
							if (1 == numSinks)
							{
								// release the connection point
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{

				System.Threading.Monitor.Exit(this);
			}

		}

		#endregion IFeatureLayerSelectionEvents_Event Implementation

		#region IDisposable Members
		/// <summary>
		/// The cast fails here if the object does not expose connection points.
		/// </summary>
		public IFeatureLayerSelectionEvents_EventProvider(object connectionPointContainer)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
		}

		/// <summary>
		/// Finalize is run directly, then suppressed so it is not run again.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			System.GC.SuppressFinalize(this);
		}
		#endregion
	}

    #endregion Event Sink Helpers (for multi-cast events)

    #region Sink Helper's (for multi-cast events)

    //--------------------------------
	//    IVersionEvents2_SinkHelper
	//--------------------------------
	[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	public sealed class IVersionEvents2_SinkHelper : ESRI.ArcGIS.Geodatabase.IVersionEvents2
	{
		/// <summary>
		/// One field per event of the interface. A sink only forwards events whose field is
		/// non-null, and the others return without doing anything.
		/// </summary>
		public IVersionEvents2_OnArchiveUpdatedEventHandler m_OnArchiveUpdatedDelegate = null;
		public IVersionEvents2_OnBeginReconcileEventHandler m_OnBeginReconcileDelegate = null;
		public IVersionEvents2_OnPostEventHandler m_OnPostDelegate = null;
		public IVersionEvents2_OnDeleteVersionEventHandler m_OnDeleteVersionDelegate = null;
		/// <summary>
		/// Cookie returned by Advise. Unadvise needs the same value to disconnect this sink.
		/// </summary>
		public int m_dwCookie = 0;

		internal IVersionEvents2_SinkHelper()
		{
		}

		/// <summary>
		/// The history mark is passed through untouched as an object.
		/// </summary>
		public void OnArchiveUpdated(object historyMark)
		{
			if (m_OnArchiveUpdatedDelegate != null)
			{
				m_OnArchiveUpdatedDelegate(historyMark);
				return;
			}
		}

		/// <summary>
		/// Does nothing unless a reconcile handler was assigned to this sink.
		/// </summary>
		public void OnBeginReconcile(string targetVersionName)
		{
			if (m_OnBeginReconcileDelegate != null)
			{
				m_OnBeginReconcileDelegate(targetVersionName);
				return;
			}
		}

		/// <summary>
		/// Does nothing unless a post handler was assigned to this sink.
		/// </summary>
		public void OnPost(string targetName)
		{
			if (m_OnPostDelegate != null)
			{
				m_OnPostDelegate(targetName);
				return;
			}
		}

		/// <summary>
		/// Does nothing unless a delete version handler was assigned to this sink.
		/// </summary>
		public void OnDeleteVersion(string versionName)
		{
			if (m_OnDeleteVersionDelegate != null)
			{
				m_OnDeleteVersionDelegate(versionName);
				return;
			}
		}
	}

    #endregion Sink Helper's (for multi-cast events)
}
