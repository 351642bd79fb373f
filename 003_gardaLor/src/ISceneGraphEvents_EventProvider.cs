/*
 * Connects .NET delegates to eight COM scene graph events: ActiveViewerChanged, ViewerAdded,
 * ViewerRemoved, InteractionStopped, RecordingStarted, RecordingStopped, BeforeDraw and AfterDraw.
 * Every add method follows the same steps under a lock on the instance: connect lazily through
 * Init, create an ISceneGraphEvents_SinkHelper, Advise it, store the cookie and the one handler on
 * it, then append it to a list shared by all eight events. Every remove method scans that list for
 * the first helper whose delegate for that event equals the handler, then removes and unadvises
 * it. When the helper removed was the only one left, it releases the connection point and clears
 * the list, so the next add connects again.
 */
namespace gardaLor
{
	using System;
	using System.Runtime.InteropServices;

	internal sealed partial class ISceneGraphEvents_EventProvider : ISceneGraphEvents_Event, IDisposable
	{
		/// <summary>
		/// Cast from the constructor's source argument and kept for the life of the provider, so
		/// Init can look up the connection point again after a full release.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One list holds helpers for all eight events, so the connection point is released only
		/// after handlers of every event have been removed, not just one event's handlers.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null until the first add, and set back to null when the last helper is removed, and the
		/// add methods check it to decide whether to call Init.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Sets the connection point and creates an empty helper list, and the add methods call it
		/// only while m_ConnectionPoint is null.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
			// This IID picks which outgoing interface's connection point the container returns
			// from FindConnectionPoint.
			System.Guid iid = new System.Guid(0x1d1c669a, 0x13de, 0x11d4, 0x80, 0xdf, 0x00, 0xc0, 0x4f, 0xa0, 0xad, 0xf8);

			m_ConnectionPointContainer.FindConnectionPoint(ref iid, out pConnectionPoint);
			m_ConnectionPoint = pConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		public void add_ActiveViewerChanged(ISceneGraphEvents_ActiveViewerChangedEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;
			int cookie;

			// Locking on this instance serializes every add and remove on the provider, because
			// they all share the same list and connection point.
			System.Threading.Monitor.Enter(this);
			try
			{
				// The first subscription to any of the eight events connects here, and later
				// subscriptions reuse the same connection point.
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				sinkHelper = new ISceneGraphEvents_SinkHelper();

				// Each helper gets its own Advise call and cookie, so adding one handler twice
				// creates two independent registrations.
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				// Only this event's delegate is set, so this helper ignores the other seven scene
				// graph callbacks.
				sinkHelper.m_ActiveViewerChangedDelegate = handler;

				// The list lets a later remove call find the helper and its cookie again.
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes at most one registration per call: the first matching helper in insertion order.
		/// If the list is null or nothing matches, the call does nothing.
		/// </summary>
		public void remove_ActiveViewerChanged(ISceneGraphEvents_ActiveViewerChangedEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int index;
					// The count is read before RemoveAt, so it counts the helper being removed.
					// For example, with three helpers, count is 3 and the connection point stays.
					// With only this helper, count is 1 and everything is released.
					int count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (ISceneGraphEvents_SinkHelper)m_aEventSinkHelpers[index];
						// Helpers made for other events have a null field here and are skipped, so
						// a handler is matched only against helpers for this same event.
						if (sinkHelper.m_ActiveViewerChangedDelegate != null && sinkHelper.m_ActiveViewerChangedDelegate.Equals(handler) == true)
						{
							m_aEventSinkHelpers.RemoveAt(index);
							// The cookie saved during add tells the connection point which advised
							// sink to drop.
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							if (count <= 1)
							{
								// After the last helper is gone, the COM reference is released and
								// both fields are cleared, so the next add goes through Init
								// again.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// The break stops after the first match, which also keeps the loop
							// from reading indexes that shifted after RemoveAt.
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

		public void add_ViewerAdded(ISceneGraphEvents_ViewerAddedEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;
			int cookie;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				sinkHelper = new ISceneGraphEvents_SinkHelper();

				// Advise happens before the handler is assigned. The lock is held throughout, so
				// the list is not changed by another add or remove in between.
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_ViewerAddedDelegate = handler;

				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_ViewerAdded(ISceneGraphEvents_ViewerAddedEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;

			System.Threading.Monitor.Enter(this);
			try
			{
				// A null list means nothing is advised at the moment, either because no add has
				// run yet or because the last helper was already removed.
				if (m_aEventSinkHelpers != null)
				{
					int index;
					int count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (ISceneGraphEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (sinkHelper.m_ViewerAddedDelegate != null && sinkHelper.m_ViewerAddedDelegate.Equals(handler) == true)
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							if (count <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void add_ViewerRemoved(ISceneGraphEvents_ViewerRemovedEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;
			int cookie;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				sinkHelper = new ISceneGraphEvents_SinkHelper();

				// Same steps as the other add methods, with only the ViewerRemoved delegate set on
				// the new helper.
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_ViewerRemovedDelegate = handler;

				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_ViewerRemoved(ISceneGraphEvents_ViewerRemovedEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int index;
					int count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (ISceneGraphEvents_SinkHelper)m_aEventSinkHelpers[index];
						// Delegate equality decides the match, so the handler passed here must
						// equal the one passed to add_ViewerRemoved.
						if (sinkHelper.m_ViewerRemovedDelegate != null && sinkHelper.m_ViewerRemovedDelegate.Equals(handler) == true)
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							if (count <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void add_InteractionStopped(ISceneGraphEvents_InteractionStoppedEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;
			int cookie;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				sinkHelper = new ISceneGraphEvents_SinkHelper();

				// A new helper is advised for each InteractionStopped subscription and is not
				// shared with other events.
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_InteractionStoppedDelegate = handler;

				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_InteractionStopped(ISceneGraphEvents_InteractionStoppedEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int index;
					int count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (ISceneGraphEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (sinkHelper.m_InteractionStoppedDelegate != null && sinkHelper.m_InteractionStoppedDelegate.Equals(handler) == true)
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							// The release happens only when this removal empties the whole list,
							// no matter which event the remaining helpers belong to.
							if (count <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void add_RecordingStarted(ISceneGraphEvents_RecordingStartedEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;
			int cookie;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				sinkHelper = new ISceneGraphEvents_SinkHelper();

				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				// Only the RecordingStarted field is set, so this helper's other callbacks find
				// null delegates and do nothing.
				sinkHelper.m_RecordingStartedDelegate = handler;

				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_RecordingStarted(ISceneGraphEvents_RecordingStartedEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int index;
					int count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (ISceneGraphEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (sinkHelper.m_RecordingStartedDelegate != null && sinkHelper.m_RecordingStartedDelegate.Equals(handler) == true)
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							// With RecordingStopped and RecordingStarted helpers both present,
							// count is 2 and the connection point stays open for the one that
							// remains.
							if (count <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void add_RecordingStopped(ISceneGraphEvents_RecordingStoppedEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;
			int cookie;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				sinkHelper = new ISceneGraphEvents_SinkHelper();

				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_RecordingStoppedDelegate = handler;

				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_RecordingStopped(ISceneGraphEvents_RecordingStoppedEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int index;
					int count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (ISceneGraphEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (sinkHelper.m_RecordingStoppedDelegate != null && sinkHelper.m_RecordingStoppedDelegate.Equals(handler) == true)
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							// Clearing m_aEventSinkHelpers along with the connection point keeps
							// the rule that both are null or both are set.
							if (count <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void add_BeforeDraw(ISceneGraphEvents_BeforeDrawEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;
			int cookie;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				sinkHelper = new ISceneGraphEvents_SinkHelper();

				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				// A BeforeDraw handler gets its own helper and cookie, and remove_BeforeDraw is
				// the only method that can unregister it.
				sinkHelper.m_BeforeDrawDelegate = handler;

				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_BeforeDraw(ISceneGraphEvents_BeforeDrawEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int index;
					int count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (ISceneGraphEvents_SinkHelper)m_aEventSinkHelpers[index];
						// Only BeforeDraw delegates are compared, so an equal handler registered
						// for AfterDraw is left alone.
						if (sinkHelper.m_BeforeDrawDelegate != null && sinkHelper.m_BeforeDrawDelegate.Equals(handler) == true)
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							if (count <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void add_AfterDraw(ISceneGraphEvents_AfterDrawEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;
			int cookie;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				sinkHelper = new ISceneGraphEvents_SinkHelper();

				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				// The AfterDraw subscription follows the same Init, Advise, store and append steps
				// as the other seven events.
				sinkHelper.m_AfterDrawDelegate = handler;

				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_AfterDraw(ISceneGraphEvents_AfterDrawEventHandler handler)
		{
			ISceneGraphEvents_SinkHelper sinkHelper;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int index;
					int count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (ISceneGraphEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (sinkHelper.m_AfterDrawDelegate != null && sinkHelper.m_AfterDrawDelegate.Equals(handler) == true)
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							// The count check uses the size before removal, so a count of 1 means
							// this AfterDraw helper was the last one in the list.
							if (count <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The cast throws InvalidCastException if source is not an IConnectionPointContainer.
		/// Nothing is advised until an add method runs.
		/// </summary>
		public ISceneGraphEvents_EventProvider(object source)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)source;
		}

		/// <summary>
		/// Calls Cleanup and then stops the runtime from finalizing this instance.
		/// </summary>
		public void Dispose()
		{
			Cleanup();
			GC.SuppressFinalize(this);
		}
	}
}
