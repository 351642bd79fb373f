/*
 * Bridges the COM connection-point events of IRealTimeFeedEvents to .NET delegates. The provider
 * is built from an object that must be an IConnectionPointContainer, and it finds the connection
 * point lazily when the first handler is added. For each handler added, it creates a separate sink
 * helper holding only that delegate, advises it, and keeps it in a list together with its cookie.
 * The COM source calls every advised sink for every event, and each sink forwards the call only to
 * the one delegate it holds. Removing the last sink releases the connection point, so the next add
 * starts over.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;
using ESRI.ArcGIS.Carto;

namespace gardaLor
{
	#region Define EventProvider Helper Sink Class, IRealTimeFeedEvents_SinkHelper
	/// <summary>
	/// ClassInterfaceType.None stops COM from generating a class interface, so callers see the
	/// helper only as IRealTimeFeedEvents; FHidden marks the type as hidden in type-library
	/// browsers.
	/// </summary>
	[
		ClassInterface(ClassInterfaceType.None),
		TypeLibType(TypeLibTypeFlags.FHidden)
	]
  public sealed class IRealTimeFeedEvents_SinkHelper : IRealTimeFeedEvents
	{
    /// <summary>
    /// Each add method in the provider assigns exactly one of these eight fields on a fresh helper,
    /// and the rest stay null, so the firing methods for the other seven events return without
    /// doing anything.
    /// </summary>
    public IRealTimeFeedEvents_PositionUpdatedEventHandler m_PositionUpdatedDelegate;
    public IRealTimeFeedEvents_MagneticVarianceUpdatedEventHandler m_MagneticVarianceUpdatedDelegate;
    public IRealTimeFeedEvents_GroundCourseUpdatedEventHandler m_GroundCourseUpdatedDelegate;
    public IRealTimeFeedEvents_DopInfoUpdatedEventHandler m_DopInfoUpdatedDelegate;
    public IRealTimeFeedEvents_SatelliteInfoUpdatedEventHandler m_SatelliteInfoUpdatedDelegate;
    public IRealTimeFeedEvents_DateTimeUpdatedEventHandler m_DateTimeUpdatedDelegate;
    public IRealTimeFeedEvents_DgpsInfoUpdatedEventHandler m_DgpsInfoUpdatedDelegate;
    public IRealTimeFeedEvents_ConnectionStatusUpdatedEventHandler m_ConnectionStatusUpdatedDelegate;
		
    /// <summary>
    /// Cookie returned by IConnectionPoint.Advise for this helper; the provider passes it back to
    /// Unadvise when the handler is removed, and it stays zero until the provider stores it.
    /// </summary>
    public int m_dwCookie;

		#region Event Firing Methods for IRealTimeFeedEvents_SinkHelper
    /// <summary>
    /// The COM source calls this on every advised helper, so the null check is what keeps helpers
    /// registered for other events silent. The struct is passed by ref, so any change the handler
    /// makes is written back to the caller's variable.
    /// </summary>
    public void PositionUpdated(ref esriGpsPositionInfo pPositionInfo, bool magDeclationMissing) 
    {
      if (m_PositionUpdatedDelegate != null) 
      {
        m_PositionUpdatedDelegate(ref pPositionInfo, magDeclationMissing);
			} 
    }

    public void MagneticVarianceUpdated(ref esriGpsMagneticVariance pMagVar) 
    {
      if (m_MagneticVarianceUpdatedDelegate != null) 
      {
        m_MagneticVarianceUpdatedDelegate(ref pMagVar);
			} 
    }

    public void GroundCourseUpdated(ref esriGpsGroundCourse pGC) 
    {
      if (m_GroundCourseUpdatedDelegate != null) 
      {
        m_GroundCourseUpdatedDelegate(ref pGC);
			} 
    }

    public void DopInfoUpdated(ref esriGpsDOPInfo pDopInfo) 
    {
      if (m_DopInfoUpdatedDelegate != null) 
      {
        m_DopInfoUpdatedDelegate(ref pDopInfo);
			} 
    }

    /// <summary>
    /// Unlike the other events, the satellite count arrives by value, so nothing the handler
    /// changes flows back to the caller.
    /// </summary>
    public void SatelliteInfoUpdated(int inSatellites) 
    {
      if (m_SatelliteInfoUpdatedDelegate != null) 
      {
        m_SatelliteInfoUpdatedDelegate(inSatellites);
			} 
    }

    public void DateTimeUpdated(ref esriGpsDateTime pGpsDateTime) 
    {
      if (m_DateTimeUpdatedDelegate != null) 
      {
        m_DateTimeUpdatedDelegate(ref pGpsDateTime);
			} 
    }

    public void DgpsInfoUpdated(ref esriGpsDgpsInfo pGpsDgpsInfo) 
    {
      if (m_DgpsInfoUpdatedDelegate != null) 
      {
        m_DgpsInfoUpdatedDelegate(ref pGpsDgpsInfo);
			} 
    }

    public void ConnectionStatusUpdated(ref esriGpsConnectionStatus pConnectionStatus) 
    {
      if (m_ConnectionStatusUpdatedDelegate != null) 
      {
        m_ConnectionStatusUpdatedDelegate(ref pConnectionStatus);
			} 
    }

		#endregion

    /// <summary>
    /// Only code in this assembly, such as the provider below, can create a helper; a fresh one
    /// forwards nothing until the provider assigns a delegate.
    /// </summary>
    internal IRealTimeFeedEvents_SinkHelper() 
    {
      m_dwCookie = 0;
      m_PositionUpdatedDelegate = null;
      m_MagneticVarianceUpdatedDelegate = null;
      m_GroundCourseUpdatedDelegate = null;
      m_DopInfoUpdatedDelegate = null;
      m_SatelliteInfoUpdatedDelegate = null;
      m_DateTimeUpdatedDelegate = null;
      m_DgpsInfoUpdatedDelegate = null;
      m_ConnectionStatusUpdatedDelegate = null;
    }
	}
	#endregion

	#region Define EventProvider class to implement IRealTimeFeedEvents as events
	/// <summary>
	/// Exposes the eight events as add/remove pairs. The connection point and the sink list are set
	/// together in Init and cleared together when the last sink is removed.
	/// </summary>
	internal sealed class IRealTimeFeedEvents_EventProvider : IRealTimeFeedEvents_Event, IDisposable
	{
		/// <summary>
		/// Cast once in the constructor and kept for the provider's whole life, so Init can run
		/// again after a full cleanup.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Untyped list of IRealTimeFeedEvents_SinkHelper objects, one per added handler, in the
		/// order they were added; the casts on every read assume nothing else is ever stored in it.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null before the first add and again after the last remove; the add methods test it to
		/// decide whether Init must run.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		#region Initialize the Event Handler Trampoline for a COM class
		/// <summary>
		/// Called only from the add methods, while the lock is held, whenever the connection point
		/// is null.
		/// </summary>
		void Init()
		{
			// we need to know the interface IID to implement events on a specific interface
			Guid aGuid = new Guid(new byte[] {0x23,0x9b,0x10,0x9e,0x11,0x93,0x76,0x4b,0xab,0x9a,0x7e,0xd5,0xce,0x07,0xc0,0x8e});
			System.Runtime.InteropServices.ComTypes.IConnectionPoint aIConnectionPoint = null;
			m_ConnectionPointContainer.FindConnectionPoint(ref aGuid, out aIConnectionPoint);
			m_ConnectionPoint = aIConnectionPoint;
			// A fresh empty list replaces the one that the last remove set to null.
			m_aEventSinkHelpers = new ArrayList();
		}
		#endregion

		#region PositionUpdated Event
		public void add_PositionUpdated(IRealTimeFeedEvents_PositionUpdatedEventHandler value) 
		{
			// Locking on the provider serializes every add and remove for all eight events,
			// because they share one list and one connection point.
			System.Threading.Monitor.Enter(this);
			try 
			{
				// Runs on the first add ever, or on the first add after the last sink was removed;
				// Advise needs the connection point to exist.
				if (m_ConnectionPoint == null) 
					Init();
			
				// Each call makes a new helper, even for a delegate already added; adding it twice
				// gives two sinks, two calls per event, and needs two removes.
				IRealTimeFeedEvents_SinkHelper pSinkHelper = new IRealTimeFeedEvents_SinkHelper();
				int aCookie = 0;
				// If Advise throws, the helper never reaches the list. The delegate is assigned
				// only after Advise, so an event fired in between finds a null field and is
				// ignored.
				m_ConnectionPoint.Advise(pSinkHelper, out aCookie);
				pSinkHelper.m_dwCookie = aCookie;
				pSinkHelper.m_PositionUpdatedDelegate = value;
				// and keep it on a list so you can unadvise later
				m_aEventSinkHelpers.Add(pSinkHelper);
			} 
			finally 
			{
				// Released in finally, so an exception from Init or Advise does not leave the
				// provider locked for every later add or remove.
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Unadvises the first helper whose PositionUpdated delegate equals value (for ordinary
		/// delegates, the same method on the same target). A handler that was never added, or a
		/// call made after full cleanup has nulled the list, does nothing.
		/// </summary>
		public void remove_PositionUpdated(IRealTimeFeedEvents_PositionUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_aEventSinkHelpers != null)
				{
					// Read once before the loop. The loop breaks right after RemoveAt, so it never
					// indexes the shortened list, and this same snapshot decides whether to clean
					// up.
					int aSinkHelperCount = m_aEventSinkHelpers.Count;
				
					for (int i=0; i < aSinkHelperCount; i++) 
					{
						IRealTimeFeedEvents_SinkHelper pSinkHelper = (IRealTimeFeedEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Helpers added for other events have null here and are skipped.
						if (pSinkHelper.m_PositionUpdatedDelegate != null) 
						{
							if (pSinkHelper.m_PositionUpdatedDelegate.Equals(value)) 
							{
								// The helper leaves the list before Unadvise, so it stays out of
								// the list even if Unadvise throws.
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
								//if this event count was 1 then the only sink helper was removed and we need to cleanup
								if(aSinkHelperCount == 1)
								{
									// Worked example: add two handlers, then remove them one at a
									// time. The first remove sees a count of 2 and only unadvises.
									// The second sees a count of 1, releases the connection point
									// and nulls both fields, and the next add runs Init again.
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		#endregion

		#region MagneticVarianceUpdated Event
		/// <summary>
		/// Same sequence as add_PositionUpdated; the new helper carries only the
		/// MagneticVarianceUpdated delegate.
		/// </summary>
		public void add_MagneticVarianceUpdated(IRealTimeFeedEvents_MagneticVarianceUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
					Init();
			
				IRealTimeFeedEvents_SinkHelper pSinkHelper = new IRealTimeFeedEvents_SinkHelper();
				int aCookie = 0;
				m_ConnectionPoint.Advise(pSinkHelper, out aCookie);
				pSinkHelper.m_dwCookie = aCookie;
				pSinkHelper.m_MagneticVarianceUpdatedDelegate = value;
				// and keep it on a list so you can unadvise later
				m_aEventSinkHelpers.Add(pSinkHelper);
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Matches only against MagneticVarianceUpdated fields. A helper for another event that
		/// holds an equal delegate is left alone, because its field here is null.
		/// </summary>
		public void remove_MagneticVarianceUpdated(IRealTimeFeedEvents_MagneticVarianceUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_aEventSinkHelpers != null)
				{
					int aSinkHelperCount = m_aEventSinkHelpers.Count;
				
					for (int i=0; i < aSinkHelperCount; i++) 
					{
						IRealTimeFeedEvents_SinkHelper pSinkHelper = (IRealTimeFeedEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (pSinkHelper.m_MagneticVarianceUpdatedDelegate != null) 
						{
							if (pSinkHelper.m_MagneticVarianceUpdatedDelegate.Equals(value)) 
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
								//if this event count was 1 then the only sink helper was removed and we need to cleanup
								if(aSinkHelperCount == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		#endregion

		#region GroundCourseUpdated Event
		/// <summary>
		/// Same sequence as the other add methods, with only the GroundCourseUpdated field set.
		/// </summary>
		public void add_GroundCourseUpdated(IRealTimeFeedEvents_GroundCourseUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
					Init();
			
				IRealTimeFeedEvents_SinkHelper pSinkHelper = new IRealTimeFeedEvents_SinkHelper();
				int aCookie = 0;
				m_ConnectionPoint.Advise(pSinkHelper, out aCookie);
				pSinkHelper.m_dwCookie = aCookie;
				pSinkHelper.m_GroundCourseUpdatedDelegate = value;
				// and keep it on a list so you can unadvise later
				m_aEventSinkHelpers.Add(pSinkHelper);
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The cleanup count covers the whole shared list, not just this event. With one
		/// PositionUpdated sink and one GroundCourseUpdated sink, removing the GroundCourseUpdated
		/// handler sees a count of 2 and keeps the connection point for the other sink.
		/// </summary>
		public void remove_GroundCourseUpdated(IRealTimeFeedEvents_GroundCourseUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_aEventSinkHelpers != null)
				{
					int aSinkHelperCount = m_aEventSinkHelpers.Count;
				
					for (int i=0; i < aSinkHelperCount; i++) 
					{
						IRealTimeFeedEvents_SinkHelper pSinkHelper = (IRealTimeFeedEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (pSinkHelper.m_GroundCourseUpdatedDelegate != null) 
						{
							if (pSinkHelper.m_GroundCourseUpdatedDelegate.Equals(value)) 
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
								//if this event count was 1 then the only sink helper was removed and we need to cleanup
								if(aSinkHelperCount == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		#endregion

		#region DopInfoUpdated Event
		/// <summary>
		/// Same sequence as the other add methods; the helper holds only the DopInfoUpdated
		/// delegate.
		/// </summary>
		public void add_DopInfoUpdated(IRealTimeFeedEvents_DopInfoUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
					Init();
			
				IRealTimeFeedEvents_SinkHelper pSinkHelper = new IRealTimeFeedEvents_SinkHelper();
				int aCookie = 0;
				m_ConnectionPoint.Advise(pSinkHelper, out aCookie);
				pSinkHelper.m_dwCookie = aCookie;
				pSinkHelper.m_DopInfoUpdatedDelegate = value;
				// and keep it on a list so you can unadvise later
				m_aEventSinkHelpers.Add(pSinkHelper);
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search as the other removes; only the first equal DopInfoUpdated delegate is
		/// unadvised per call.
		/// </summary>
		public void remove_DopInfoUpdated(IRealTimeFeedEvents_DopInfoUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_aEventSinkHelpers != null)
				{
					int aSinkHelperCount = m_aEventSinkHelpers.Count;
				
					for (int i=0; i < aSinkHelperCount; i++) 
					{
						IRealTimeFeedEvents_SinkHelper pSinkHelper = (IRealTimeFeedEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (pSinkHelper.m_DopInfoUpdatedDelegate != null) 
						{
							if (pSinkHelper.m_DopInfoUpdatedDelegate.Equals(value)) 
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
								//if this event count was 1 then the only sink helper was removed and we need to cleanup
								if(aSinkHelperCount == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		#endregion

		#region SatelliteInfoUpdated Event
		/// <summary>
		/// Same sequence as the other add methods, with only the SatelliteInfoUpdated field set.
		/// </summary>
		public void add_SatelliteInfoUpdated(IRealTimeFeedEvents_SatelliteInfoUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
					Init();
			
				IRealTimeFeedEvents_SinkHelper pSinkHelper = new IRealTimeFeedEvents_SinkHelper();
				int aCookie = 0;
				m_ConnectionPoint.Advise(pSinkHelper, out aCookie);
				pSinkHelper.m_dwCookie = aCookie;
				pSinkHelper.m_SatelliteInfoUpdatedDelegate = value;
				// and keep it on a list so you can unadvise later
				m_aEventSinkHelpers.Add(pSinkHelper);
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search as the other removes, keyed on the SatelliteInfoUpdated field.
		/// </summary>
		public void remove_SatelliteInfoUpdated(IRealTimeFeedEvents_SatelliteInfoUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_aEventSinkHelpers != null)
				{
					int aSinkHelperCount = m_aEventSinkHelpers.Count;
				
					for (int i=0; i < aSinkHelperCount; i++) 
					{
						IRealTimeFeedEvents_SinkHelper pSinkHelper = (IRealTimeFeedEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (pSinkHelper.m_SatelliteInfoUpdatedDelegate != null) 
						{
							if (pSinkHelper.m_SatelliteInfoUpdatedDelegate.Equals(value)) 
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
								//if this event count was 1 then the only sink helper was removed and we need to cleanup
								if(aSinkHelperCount == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		#endregion

		#region DateTimeUpdated Event
		/// <summary>
		/// Same sequence as the other add methods; only the DateTimeUpdated field is set.
		/// </summary>
		public void add_DateTimeUpdated(IRealTimeFeedEvents_DateTimeUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
					Init();
			
				IRealTimeFeedEvents_SinkHelper pSinkHelper = new IRealTimeFeedEvents_SinkHelper();
				int aCookie = 0;
				m_ConnectionPoint.Advise(pSinkHelper, out aCookie);
				pSinkHelper.m_dwCookie = aCookie;
				pSinkHelper.m_DateTimeUpdatedDelegate = value;
				// and keep it on a list so you can unadvise later
				m_aEventSinkHelpers.Add(pSinkHelper);
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search as the other removes, keyed on the DateTimeUpdated field; a call while the
		/// list is null returns at once.
		/// </summary>
		public void remove_DateTimeUpdated(IRealTimeFeedEvents_DateTimeUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_aEventSinkHelpers != null)
				{
					int aSinkHelperCount = m_aEventSinkHelpers.Count;
				
					for (int i=0; i < aSinkHelperCount; i++) 
					{
						IRealTimeFeedEvents_SinkHelper pSinkHelper = (IRealTimeFeedEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (pSinkHelper.m_DateTimeUpdatedDelegate != null) 
						{
							if (pSinkHelper.m_DateTimeUpdatedDelegate.Equals(value)) 
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
								//if this event count was 1 then the only sink helper was removed and we need to cleanup
								if(aSinkHelperCount == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		#endregion

		#region DgpsInfoUpdated Event
		/// <summary>
		/// Same sequence as the other add methods; only the DgpsInfoUpdated field is set.
		/// </summary>
		public void add_DgpsInfoUpdated(IRealTimeFeedEvents_DgpsInfoUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
					Init();
			
				IRealTimeFeedEvents_SinkHelper pSinkHelper = new IRealTimeFeedEvents_SinkHelper();
				int aCookie = 0;
				m_ConnectionPoint.Advise(pSinkHelper, out aCookie);
				pSinkHelper.m_dwCookie = aCookie;
				pSinkHelper.m_DgpsInfoUpdatedDelegate = value;
				// and keep it on a list so you can unadvise later
				m_aEventSinkHelpers.Add(pSinkHelper);
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search as the other removes, keyed on the DgpsInfoUpdated field.
		/// </summary>
		public void remove_DgpsInfoUpdated(IRealTimeFeedEvents_DgpsInfoUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_aEventSinkHelpers != null)
				{
					int aSinkHelperCount = m_aEventSinkHelpers.Count;
				
					for (int i=0; i < aSinkHelperCount; i++) 
					{
						IRealTimeFeedEvents_SinkHelper pSinkHelper = (IRealTimeFeedEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (pSinkHelper.m_DgpsInfoUpdatedDelegate != null) 
						{
							if (pSinkHelper.m_DgpsInfoUpdatedDelegate.Equals(value)) 
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
								//if this event count was 1 then the only sink helper was removed and we need to cleanup
								if(aSinkHelperCount == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		#endregion

		#region ConnectionStatusUpdated Event
		/// <summary>
		/// Same sequence as the other add methods; only the ConnectionStatusUpdated field is set.
		/// </summary>
		public void add_ConnectionStatusUpdated(IRealTimeFeedEvents_ConnectionStatusUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
					Init();
			
				IRealTimeFeedEvents_SinkHelper pSinkHelper = new IRealTimeFeedEvents_SinkHelper();
				int aCookie = 0;
				m_ConnectionPoint.Advise(pSinkHelper, out aCookie);
				pSinkHelper.m_dwCookie = aCookie;
				pSinkHelper.m_ConnectionStatusUpdatedDelegate = value;
				// and keep it on a list so you can unadvise later
				m_aEventSinkHelpers.Add(pSinkHelper);
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search as the other removes, keyed on the ConnectionStatusUpdated field.
		/// </summary>
		public void remove_ConnectionStatusUpdated(IRealTimeFeedEvents_ConnectionStatusUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_aEventSinkHelpers != null)
				{
					int aSinkHelperCount = m_aEventSinkHelpers.Count;
				
					for (int i=0; i < aSinkHelperCount; i++) 
					{
						IRealTimeFeedEvents_SinkHelper pSinkHelper = (IRealTimeFeedEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (pSinkHelper.m_ConnectionStatusUpdatedDelegate != null) 
						{
							if (pSinkHelper.m_ConnectionStatusUpdatedDelegate.Equals(value)) 
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
								//if this event count was 1 then the only sink helper was removed and we need to cleanup
								if(aSinkHelperCount == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		#endregion

		#region Constructor, Dispose
		/// <summary>
		/// The cast throws InvalidCastException if parent does not implement
		/// IConnectionPointContainer. Nothing is connected until the first add.
		/// </summary>
		public IRealTimeFeedEvents_EventProvider(object parent) 
		{
			//we need the IConnectionPointContainer
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)parent;
		}

		/// <summary>
		/// Unadvises every sink still held and releases the connection point, as the remove methods
		/// do for the last sink, then suppresses finalization.
		/// </summary>
		public void Dispose()
		{
			// The lambda lets the shared teardown read each helper's cookie out of the untyped
			// list. Both fields are passed by ref, so the teardown can assign the provider's own
			// fields rather than copies of them.
			EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IRealTimeFeedEvents_SinkHelper)sinkHelper).m_dwCookie);
			System.GC.SuppressFinalize(this);
		}
		#endregion
	}
	#endregion
}
