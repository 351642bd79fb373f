/*
 * Connects .NET delegates to the three COM events of
 * ESRI.ArcGIS.Geodatabase.IObjectClassSchemaEvents through a COM connection point. Each add method
 * creates a new sink helper, registers it with the connection point through Advise, gives it one
 * handler and keeps it in a shared list. When the source raises an event, it calls the matching
 * method on every registered helper, and only the helper holding that handler runs it. Each remove
 * method finds the first helper whose delegate equals the handler, unregisters it with its cookie,
 * and releases the connection point once the last helper is gone. All add and remove calls lock on
 * the provider instance.
 */
namespace gardaLor
{
	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// The source calls this sink object through COM; ClassInterfaceType.None means it is seen only
	/// through the interface it implements.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType (TypeLibTypeFlags.FHidden)]
	public sealed class IObjectClassSchemaEvents_SinkHelper : ESRI.ArcGIS.Geodatabase.IObjectClassSchemaEvents
	{
		/// <summary>
		/// Only one of these three delegate fields is set on a given helper, so the other two
		/// callbacks on that helper do nothing.
		/// </summary>
		public IObjectClassSchemaEvents_OnAddFieldEventHandler  m_OnAddFieldDelegate;
		public IObjectClassSchemaEvents_OnDeleteFieldEventHandler  m_OnDeleteFieldDelegate;
		public IObjectClassSchemaEvents_OnBehaviorChangedEventHandler  m_OnBehaviorChangedDelegate;

		/// <summary>
		/// Holds the cookie that Advise returned for this helper, and Unadvise needs it to
		/// unregister the same helper later; it stays 0 until the helper is advised.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// The null check matters because a helper created for OnDeleteField or OnBehaviorChanged
		/// still receives OnAddField calls and must ignore them.
		/// </summary>
		public void OnAddField(string Field)
		{
			if (m_OnAddFieldDelegate != null)
				m_OnAddFieldDelegate(Field);
		}

		public void OnDeleteField(string Field)
		{
			if (m_OnDeleteFieldDelegate != null)
				m_OnDeleteFieldDelegate(Field);
		}

		public void OnBehaviorChanged()
		{
			if (m_OnBehaviorChangedDelegate != null)
				m_OnBehaviorChangedDelegate();
		}

		internal IObjectClassSchemaEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_OnAddFieldDelegate = null;
			m_OnDeleteFieldDelegate = null;
			m_OnBehaviorChangedDelegate = null;
		}
	}

	internal sealed partial class IObjectClassSchemaEvents_EventProvider : IObjectClassSchemaEvents_Event, IDisposable
	{
		/// <summary>
		/// Set once by the constructor, and Init asks it for the connection point again after the
		/// last handler has been removed.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Null both before the first add and after the last remove, and the remove methods check
		/// for that before they loop.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// A null value means not yet connected or already released, and the add methods test this
		/// field to decide whether to call Init.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Must run before Advise, because it sets both the connection point and the helper list
		/// that every add method uses.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
			// This IID picks which outgoing interface's connection point FindConnectionPoint
			// returns.
			System.Guid iid = new System.Guid(0xf1e8911b, 0x6bc5, 0x11d3, 0xa0, 0x21, 0x00, 0xc0, 0x4f, 0x6b, 0xdf, 0x0e);

			m_ConnectionPointContainer.FindConnectionPoint(ref iid, out pConnectionPoint);
			m_ConnectionPoint = pConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		public void add_OnAddField(IObjectClassSchemaEvents_OnAddFieldEventHandler handler)
		{
			IObjectClassSchemaEvents_SinkHelper sinkHelper;
			int cookie;

			// Locks on this instance, so add and remove calls on one provider do not change the
			// list or the connection point at the same time.
			System.Threading.Monitor.Enter(this);
			try
			{
				// Connects lazily on the first add, and again on the next add after a remove has
				// released everything.
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				sinkHelper = new IObjectClassSchemaEvents_SinkHelper();

				// Every add advises a separate helper, so one handler added twice gets two helpers
				// and two cookies, and it must be removed twice.
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnAddFieldDelegate = handler;

				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes at most one registration per call, the first helper in list order whose delegate
		/// equals the handler. If nothing matches, or nothing was ever added, it does nothing.
		/// </summary>
		public void remove_OnAddField(IObjectClassSchemaEvents_OnAddFieldEventHandler handler)
		{
			IObjectClassSchemaEvents_SinkHelper sinkHelper;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int index;
					// The count is read before RemoveAt. With one helper, count is 1 and the
					// release below runs. With two helpers, count is 2 and the connection point
					// stays.
					int count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (IObjectClassSchemaEvents_SinkHelper)m_aEventSinkHelpers[index];
						// The null test skips helpers made for the other events, since their
						// m_OnAddFieldDelegate was never set.
						if (sinkHelper.m_OnAddFieldDelegate != null && sinkHelper.m_OnAddFieldDelegate.Equals(handler) == true)
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							// Releasing the COM reference and clearing both fields makes the next
							// add call Init again.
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

		public void add_OnDeleteField(IObjectClassSchemaEvents_OnDeleteFieldEventHandler handler)
		{
			IObjectClassSchemaEvents_SinkHelper sinkHelper;
			int cookie;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				sinkHelper = new IObjectClassSchemaEvents_SinkHelper();

				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnDeleteFieldDelegate = handler;

				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_OnDeleteField(IObjectClassSchemaEvents_OnDeleteFieldEventHandler handler)
		{
			IObjectClassSchemaEvents_SinkHelper sinkHelper;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int index;
					int count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (IObjectClassSchemaEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (sinkHelper.m_OnDeleteFieldDelegate != null && sinkHelper.m_OnDeleteFieldDelegate.Equals(handler) == true)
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

		public void add_OnBehaviorChanged(IObjectClassSchemaEvents_OnBehaviorChangedEventHandler handler)
		{
			IObjectClassSchemaEvents_SinkHelper sinkHelper;
			int cookie;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				sinkHelper = new IObjectClassSchemaEvents_SinkHelper();

				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnBehaviorChangedDelegate = handler;

				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_OnBehaviorChanged(IObjectClassSchemaEvents_OnBehaviorChangedEventHandler handler)
		{
			IObjectClassSchemaEvents_SinkHelper sinkHelper;

			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int index;
					int count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (IObjectClassSchemaEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (sinkHelper.m_OnBehaviorChangedDelegate != null && sinkHelper.m_OnBehaviorChangedDelegate.Equals(handler) == true)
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

		/// <summary>
		/// The cast throws InvalidCastException if source does not implement
		/// IConnectionPointContainer. No connection is made here, only on the first add.
		/// </summary>
		public IObjectClassSchemaEvents_EventProvider(object source)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)source;
		}

		/// <summary>
		/// Calls Cleanup and then tells the runtime to skip finalization of this instance.
		/// </summary>
		public void Dispose()
		{
			Cleanup();
			GC.SuppressFinalize(this);
		}
	}
}
