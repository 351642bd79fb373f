using System;
using System.Runtime.InteropServices;
using System.Collections;

namespace gardaLor
{
	#region Define EventProvider class to implement IVersionEvents as events
	/// <summary>
	/// Exposes the COM event interface as .NET add_/remove_ pairs. The connection point is found
	/// lazily on the first add and released when the last sink is removed. Every add and remove
	/// locks on this instance, so they are serialized.
	/// </summary>
	internal sealed class IVersionEvents2_EventProvider : IVersionEvents2_Event, IDisposable
	{
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		private ArrayList m_aEventSinkHelpers;
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		#region Initialize the Event Handler Trampoline for a COM class
		void Init()
		{
			// we need to know the interface IID to implement events on a specific interface
			Guid aGuid = new Guid(new byte[] {0x19,0x97,0x46,0x97,0x9a,0x82,0xd7,0x40,0x82,0xd5,0xa8,0x40,0x8e,0x5c,0x27,0x6e});
			// FindConnectionPoint fails if the container does not source this interface, and then
			// Init throws before anything is advised.
			System.Runtime.InteropServices.ComTypes.IConnectionPoint aIConnectionPoint = null;
			m_ConnectionPointContainer.FindConnectionPoint(ref aGuid, out aIConnectionPoint);
			m_ConnectionPoint = aIConnectionPoint;
			// The list is created only here, so it exists exactly while a connection point is
			// held.
			m_aEventSinkHelpers = new ArrayList();
		}
		#endregion

		#region OnArchiveUpdated Event
		/// <summary>
		/// Every call advises a new sink, even for a handler already added; adding one handler
		/// twice needs two removes.
		/// </summary>
		public void add_OnArchiveUpdated(IVersionEvents2_OnArchiveUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				// The connection point is null before the first add and after the last remove,
				// which makes adding after a full teardown work again.
				if (m_ConnectionPoint == null) 
					Init();
			
				IVersionEvents2_SinkHelper pSinkHelper = new IVersionEvents2_SinkHelper();
				int aCookie = 0;
				// Advise runs before the delegate is set and the sink is listed. If it throws,
				// nothing is recorded and the finally block still releases the lock.
				m_ConnectionPoint.Advise(pSinkHelper, out aCookie);
				pSinkHelper.m_dwCookie = aCookie;
				pSinkHelper.m_OnArchiveUpdatedDelegate = value;
				// and keep it on a list so you can unadvise later
				m_aEventSinkHelpers.Add(pSinkHelper);
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes the first sink whose delegate equals value by delegate equality: same target and
		/// method. An unknown handler, or a call after teardown when the list is null, does
		/// nothing.
		/// </summary>
		public void remove_OnArchiveUpdated(IVersionEvents2_OnArchiveUpdatedEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_aEventSinkHelpers != null)
				{
					// The count is taken before removal so that a value of 1 means this sink was
					// the last, for any of the four events.
					int aSinkHelperCount = m_aEventSinkHelpers.Count;
				
					for (int i=0; i < aSinkHelperCount; i++) 
					{
						IVersionEvents2_SinkHelper pSinkHelper = (IVersionEvents2_SinkHelper)m_aEventSinkHelpers[i];
						if (pSinkHelper.m_OnArchiveUpdatedDelegate != null) 
						{
							if (pSinkHelper.m_OnArchiveUpdatedDelegate.Equals(value)) 
							{
								// The index shifts after RemoveAt, but the loop breaks at once, so
								// no element is skipped.
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
								//if this event count was 1 then the only sink helper was removed and we need to cleanup
								if(aSinkHelperCount == 1)
								{
									// The connection point and the list are dropped together, so
									// the next add calls Init again and the null checks in remove
									// stay consistent.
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

		#region OnBeginReconcile Event
		public void add_OnBeginReconcile(IVersionEvents2_OnBeginReconcileEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
					Init();
			
				IVersionEvents2_SinkHelper pSinkHelper = new IVersionEvents2_SinkHelper();
				int aCookie = 0;
				m_ConnectionPoint.Advise(pSinkHelper, out aCookie);
				pSinkHelper.m_dwCookie = aCookie;
				pSinkHelper.m_OnBeginReconcileDelegate = value;
				// and keep it on a list so you can unadvise later
				m_aEventSinkHelpers.Add(pSinkHelper);
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_OnBeginReconcile(IVersionEvents2_OnBeginReconcileEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_aEventSinkHelpers != null)
				{
					int aSinkHelperCount = m_aEventSinkHelpers.Count;
				
					for (int i=0; i < aSinkHelperCount; i++) 
					{
						IVersionEvents2_SinkHelper pSinkHelper = (IVersionEvents2_SinkHelper)m_aEventSinkHelpers[i];
						if (pSinkHelper.m_OnBeginReconcileDelegate != null) 
						{
							if (pSinkHelper.m_OnBeginReconcileDelegate.Equals(value)) 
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

		#region OnPost Event
		public void add_OnPost(IVersionEvents2_OnPostEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
					Init();
			
				IVersionEvents2_SinkHelper pSinkHelper = new IVersionEvents2_SinkHelper();
				int aCookie = 0;
				m_ConnectionPoint.Advise(pSinkHelper, out aCookie);
				pSinkHelper.m_dwCookie = aCookie;
				pSinkHelper.m_OnPostDelegate = value;
				// and keep it on a list so you can unadvise later
				m_aEventSinkHelpers.Add(pSinkHelper);
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_OnPost(IVersionEvents2_OnPostEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_aEventSinkHelpers != null)
				{
					int aSinkHelperCount = m_aEventSinkHelpers.Count;
				
					for (int i=0; i < aSinkHelperCount; i++) 
					{
						IVersionEvents2_SinkHelper pSinkHelper = (IVersionEvents2_SinkHelper)m_aEventSinkHelpers[i];
						if (pSinkHelper.m_OnPostDelegate != null) 
						{
							if (pSinkHelper.m_OnPostDelegate.Equals(value)) 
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

		#region OnDeleteVersion Event
		public void add_OnDeleteVersion(IVersionEvents2_OnDeleteVersionEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
					Init();
			
				IVersionEvents2_SinkHelper pSinkHelper = new IVersionEvents2_SinkHelper();
				int aCookie = 0;
				m_ConnectionPoint.Advise(pSinkHelper, out aCookie);
				pSinkHelper.m_dwCookie = aCookie;
				pSinkHelper.m_OnDeleteVersionDelegate = value;
				// and keep it on a list so you can unadvise later
				m_aEventSinkHelpers.Add(pSinkHelper);
			} 
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_OnDeleteVersion(IVersionEvents2_OnDeleteVersionEventHandler value) 
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_aEventSinkHelpers != null)
				{
					int aSinkHelperCount = m_aEventSinkHelpers.Count;
				
					for (int i=0; i < aSinkHelperCount; i++) 
					{
						IVersionEvents2_SinkHelper pSinkHelper = (IVersionEvents2_SinkHelper)m_aEventSinkHelpers[i];
						if (pSinkHelper.m_OnDeleteVersionDelegate != null) 
						{
							if (pSinkHelper.m_OnDeleteVersionDelegate.Equals(value)) 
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
		/// parent must implement IConnectionPointContainer; otherwise the cast throws here and not
		/// at the first add.
		/// </summary>
		public IVersionEvents2_EventProvider(object parent) 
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
			EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IVersionEvents2_SinkHelper)sinkHelper).m_dwCookie);
			System.GC.SuppressFinalize(this);
		}
		#endregion
	}
	#endregion
}
