/*
 * Subscribes handlers to globe display events raised by a COM object through its connection point.
 * The constructor keeps the object as a connection-point container, and the first add_ call runs
 * Init to find the connection point and create the sink list. Each add_ call registers a new
 * IGlobeDisplayEvents_SinkHelper with Advise and stores the returned cookie, the handler and the
 * sink. Each remove_ call drops the first sink holding an equal handler and calls Unadvise with
 * its cookie. Removing the last sink releases the connection point and resets both fields to null,
 * so the next add_ runs Init again. Every add_ and remove_ call holds a lock on this object.
 */
using System;
using System.Threading;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;

namespace gardaLor
{


internal sealed partial class IGlobeDisplayEvents_EventProvider : IGlobeDisplayEvents_Event, IDisposable
{
	/// <summary>
	/// Set only by the constructor. Init queries it each time the connection point has to be found
	/// again.
	/// </summary>
	private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

	/// <summary>
	/// Holds one sink per successful add_ call, in the order they were added. It is null before the
	/// first add_ and again after the last sink is removed, and remove_ calls treat that state as
	/// nothing to remove.
	/// </summary>
	private System.Collections.ArrayList m_aEventSinkHelpers;

	/// <summary>
	/// Null until the first add_ and again after the last remove_. The add_ methods take a null
	/// value as the signal to run Init.
	/// </summary>
	private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

	/// <summary>
	/// Looks up the connection point for the globe display event interface identified by the GUID
	/// below and starts an empty sink list. It is called from add_ only while the lock is held and
	/// the connection point is null, and in those states the list is null too, because remove_
	/// clears both fields together.
	/// </summary>
	private void Init()
	{
		System.Runtime.InteropServices.ComTypes.IConnectionPoint tempPoint = null;
		Guid iid = new Guid(new byte[] {199, 122, 227, 228, 138, 111, 74, 79, 183, 195, 219, 68, 55, 94, 140, 91});

		// FindConnectionPoint throws if the container does not support this interface; both fields
		// then stay as they were and the add_ call fails.
		this.m_ConnectionPointContainer.FindConnectionPoint(ref iid, out tempPoint);
		this.m_ConnectionPoint = tempPoint;
		this.m_aEventSinkHelpers = new System.Collections.ArrayList();
	}

	/// <summary>
	/// Each call makes its own sink and connection, so adding the same handler twice registers it
	/// twice and it runs twice per event. Advise happens before the handler is stored, so an event
	/// arriving in between reaches a sink whose delegate is still null and is ignored. If Advise
	/// throws, nothing is added to the list, and the finally block still releases the lock.
	/// </summary>
	public void add_ActiveViewerChanged(IGlobeDisplayEvents_ActiveViewerChangedEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_ConnectionPoint == null)
			{
				Init();
			}
			IGlobeDisplayEvents_SinkHelper sinkHelper = new IGlobeDisplayEvents_SinkHelper();
			int cookie = 0;
			// The cookie identifies this sink's connection. Every remove_ method passes it back to
			// Unadvise, so it must be stored in the same sink that was advised.
			this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
			sinkHelper.m_dwCookie = cookie;
			sinkHelper.m_ActiveViewerChangedDelegate = handler;
			this.m_aEventSinkHelpers.Add(sinkHelper);
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	/// <summary>
	/// Removes at most one sink: the first in list order whose ActiveViewerChanged delegate equals
	/// the handler, where delegate equality compares both target and method. A handler that was
	/// never added, or a call made before any add_, finds nothing and changes nothing. Example:
	/// with two sinks, removing the first sees count 2, removes index 0 and unadvises it but keeps
	/// the connection point; removing the other then sees count 1 and releases it.
	/// </summary>
	public void remove_ActiveViewerChanged(IGlobeDisplayEvents_ActiveViewerChangedEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_aEventSinkHelpers != null)
			{
				// count is read before removal, so count == 1 below means the list has just become
				// empty.
				int count = this.m_aEventSinkHelpers.Count;
				for (int i = 0;i < count;i++)
				{
					IGlobeDisplayEvents_SinkHelper sinkHelper = (IGlobeDisplayEvents_SinkHelper) this.m_aEventSinkHelpers[i];
					if (sinkHelper.m_ActiveViewerChangedDelegate != null && sinkHelper.m_ActiveViewerChangedDelegate.Equals(handler))
					{
						// The loop breaks right after RemoveAt, so the shifted indices and the
						// stale count are never used.
						this.m_aEventSinkHelpers.RemoveAt(i);
						this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (count == 1)
						{
							// Releases the runtime callable wrapper's reference to the connection
							// point; the next add_ gets a fresh one through Init.
							Marshal.ReleaseComObject(this.m_ConnectionPoint);
							this.m_ConnectionPoint = null;
							this.m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	/// <summary>
	/// Follows the same steps as add_ActiveViewerChanged but stores the handler in the sink's
	/// ViewerAdded field. That is the only field ever set on this sink, so it reacts to no other
	/// event.
	/// </summary>
	public void add_ViewerAdded(IGlobeDisplayEvents_ViewerAddedEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_ConnectionPoint == null)
			{
				Init();
			}
			IGlobeDisplayEvents_SinkHelper sinkHelper = new IGlobeDisplayEvents_SinkHelper();
			int cookie = 0;
			this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
			sinkHelper.m_dwCookie = cookie;
			sinkHelper.m_ViewerAddedDelegate = handler;
			this.m_aEventSinkHelpers.Add(sinkHelper);
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	/// <summary>
	/// Matches only on the ViewerAdded field. Sinks made by the other add_ methods have this field
	/// null and are skipped.
	/// </summary>
	public void remove_ViewerAdded(IGlobeDisplayEvents_ViewerAddedEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_aEventSinkHelpers != null)
			{
				int count = this.m_aEventSinkHelpers.Count;
				for (int i = 0;i < count;i++)
				{
					IGlobeDisplayEvents_SinkHelper sinkHelper = (IGlobeDisplayEvents_SinkHelper) this.m_aEventSinkHelpers[i];
					if (sinkHelper.m_ViewerAddedDelegate != null && sinkHelper.m_ViewerAddedDelegate.Equals(handler))
					{
						this.m_aEventSinkHelpers.RemoveAt(i);
						this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (count == 1)
						{
							Marshal.ReleaseComObject(this.m_ConnectionPoint);
							this.m_ConnectionPoint = null;
							this.m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	/// <summary>
	/// Follows the same steps as the other add_ methods, setting only the sink's ViewerRemoved
	/// field.
	/// </summary>
	public void add_ViewerRemoved(IGlobeDisplayEvents_ViewerRemovedEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_ConnectionPoint == null)
			{
				Init();
			}
			IGlobeDisplayEvents_SinkHelper sinkHelper = new IGlobeDisplayEvents_SinkHelper();
			int cookie = 0;
			this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
			sinkHelper.m_dwCookie = cookie;
			sinkHelper.m_ViewerRemovedDelegate = handler;
			this.m_aEventSinkHelpers.Add(sinkHelper);
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	public void remove_ViewerRemoved(IGlobeDisplayEvents_ViewerRemovedEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_aEventSinkHelpers != null)
			{
				int count = this.m_aEventSinkHelpers.Count;
				for (int i = 0;i < count;i++)
				{
					IGlobeDisplayEvents_SinkHelper sinkHelper = (IGlobeDisplayEvents_SinkHelper) this.m_aEventSinkHelpers[i];
					if (sinkHelper.m_ViewerRemovedDelegate != null && sinkHelper.m_ViewerRemovedDelegate.Equals(handler))
					{
						this.m_aEventSinkHelpers.RemoveAt(i);
						this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (count == 1)
						{
							Marshal.ReleaseComObject(this.m_ConnectionPoint);
							this.m_ConnectionPoint = null;
							this.m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	public void add_InteractionStopped(IGlobeDisplayEvents_InteractionStoppedEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_ConnectionPoint == null)
			{
				Init();
			}
			IGlobeDisplayEvents_SinkHelper sinkHelper = new IGlobeDisplayEvents_SinkHelper();
			int cookie = 0;
			this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
			sinkHelper.m_dwCookie = cookie;
			sinkHelper.m_InteractionStoppedDelegate = handler;
			this.m_aEventSinkHelpers.Add(sinkHelper);
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	public void remove_InteractionStopped(IGlobeDisplayEvents_InteractionStoppedEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_aEventSinkHelpers != null)
			{
				int count = this.m_aEventSinkHelpers.Count;
				for (int i = 0;i < count;i++)
				{
					IGlobeDisplayEvents_SinkHelper sinkHelper = (IGlobeDisplayEvents_SinkHelper) this.m_aEventSinkHelpers[i];
					if (sinkHelper.m_InteractionStoppedDelegate != null && sinkHelper.m_InteractionStoppedDelegate.Equals(handler))
					{
						this.m_aEventSinkHelpers.RemoveAt(i);
						this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (count == 1)
						{
							Marshal.ReleaseComObject(this.m_ConnectionPoint);
							this.m_ConnectionPoint = null;
							this.m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	public void add_BatchTileGenerationStarted(IGlobeDisplayEvents_BatchTileGenerationStartedEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_ConnectionPoint == null)
			{
				Init();
			}
			IGlobeDisplayEvents_SinkHelper sinkHelper = new IGlobeDisplayEvents_SinkHelper();
			int cookie = 0;
			this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
			sinkHelper.m_dwCookie = cookie;
			sinkHelper.m_BatchTileGenerationStartedDelegate = handler;
			this.m_aEventSinkHelpers.Add(sinkHelper);
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	public void remove_BatchTileGenerationStarted(IGlobeDisplayEvents_BatchTileGenerationStartedEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_aEventSinkHelpers != null)
			{
				int count = this.m_aEventSinkHelpers.Count;
				for (int i = 0;i < count;i++)
				{
					IGlobeDisplayEvents_SinkHelper sinkHelper = (IGlobeDisplayEvents_SinkHelper) this.m_aEventSinkHelpers[i];
					if (sinkHelper.m_BatchTileGenerationStartedDelegate != null && sinkHelper.m_BatchTileGenerationStartedDelegate.Equals(handler))
					{
						this.m_aEventSinkHelpers.RemoveAt(i);
						this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (count == 1)
						{
							Marshal.ReleaseComObject(this.m_ConnectionPoint);
							this.m_ConnectionPoint = null;
							this.m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	public void add_BatchTileGenerationStopped(IGlobeDisplayEvents_BatchTileGenerationStoppedEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_ConnectionPoint == null)
			{
				Init();
			}
			IGlobeDisplayEvents_SinkHelper sinkHelper = new IGlobeDisplayEvents_SinkHelper();
			int cookie = 0;
			this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
			sinkHelper.m_dwCookie = cookie;
			sinkHelper.m_BatchTileGenerationStoppedDelegate = handler;
			this.m_aEventSinkHelpers.Add(sinkHelper);
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	public void remove_BatchTileGenerationStopped(IGlobeDisplayEvents_BatchTileGenerationStoppedEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_aEventSinkHelpers != null)
			{
				int count = this.m_aEventSinkHelpers.Count;
				for (int i = 0;i < count;i++)
				{
					IGlobeDisplayEvents_SinkHelper sinkHelper = (IGlobeDisplayEvents_SinkHelper) this.m_aEventSinkHelpers[i];
					if (sinkHelper.m_BatchTileGenerationStoppedDelegate != null && sinkHelper.m_BatchTileGenerationStoppedDelegate.Equals(handler))
					{
						this.m_aEventSinkHelpers.RemoveAt(i);
						this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (count == 1)
						{
							Marshal.ReleaseComObject(this.m_ConnectionPoint);
							this.m_ConnectionPoint = null;
							this.m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	/// <summary>
	/// BeforeDraw is the one event whose sink returns a value. The handler's bool is passed back to
	/// the caller of the event, and a sink with no handler returns false.
	/// </summary>
	public void add_BeforeDraw(IGlobeDisplayEvents_BeforeDrawEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_ConnectionPoint == null)
			{
				Init();
			}
			IGlobeDisplayEvents_SinkHelper sinkHelper = new IGlobeDisplayEvents_SinkHelper();
			int cookie = 0;
			this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
			sinkHelper.m_dwCookie = cookie;
			sinkHelper.m_BeforeDrawDelegate = handler;
			this.m_aEventSinkHelpers.Add(sinkHelper);
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	/// <summary>
	/// Like every remove_ method, this one also releases the connection point when the sink it
	/// removes is the last one of any kind, not just the last BeforeDraw sink.
	/// </summary>
	public void remove_BeforeDraw(IGlobeDisplayEvents_BeforeDrawEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_aEventSinkHelpers != null)
			{
				int count = this.m_aEventSinkHelpers.Count;
				for (int i = 0;i < count;i++)
				{
					IGlobeDisplayEvents_SinkHelper sinkHelper = (IGlobeDisplayEvents_SinkHelper) this.m_aEventSinkHelpers[i];
					if (sinkHelper.m_BeforeDrawDelegate != null && sinkHelper.m_BeforeDrawDelegate.Equals(handler))
					{
						this.m_aEventSinkHelpers.RemoveAt(i);
						this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (count == 1)
						{
							Marshal.ReleaseComObject(this.m_ConnectionPoint);
							this.m_ConnectionPoint = null;
							this.m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	public void add_AfterDraw(IGlobeDisplayEvents_AfterDrawEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_ConnectionPoint == null)
			{
				Init();
			}
			IGlobeDisplayEvents_SinkHelper sinkHelper = new IGlobeDisplayEvents_SinkHelper();
			int cookie = 0;
			this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
			sinkHelper.m_dwCookie = cookie;
			sinkHelper.m_AfterDrawDelegate = handler;
			this.m_aEventSinkHelpers.Add(sinkHelper);
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	public void remove_AfterDraw(IGlobeDisplayEvents_AfterDrawEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_aEventSinkHelpers != null)
			{
				int count = this.m_aEventSinkHelpers.Count;
				for (int i = 0;i < count;i++)
				{
					IGlobeDisplayEvents_SinkHelper sinkHelper = (IGlobeDisplayEvents_SinkHelper) this.m_aEventSinkHelpers[i];
					if (sinkHelper.m_AfterDrawDelegate != null && sinkHelper.m_AfterDrawDelegate.Equals(handler))
					{
						this.m_aEventSinkHelpers.RemoveAt(i);
						this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (count == 1)
						{
							Marshal.ReleaseComObject(this.m_ConnectionPoint);
							this.m_ConnectionPoint = null;
							this.m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	public void add_VectorOverflow(IGlobeDisplayEvents_VectorOverflowEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_ConnectionPoint == null)
			{
				Init();
			}
			IGlobeDisplayEvents_SinkHelper sinkHelper = new IGlobeDisplayEvents_SinkHelper();
			int cookie = 0;
			this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
			sinkHelper.m_dwCookie = cookie;
			sinkHelper.m_VectorOverflowDelegate = handler;
			this.m_aEventSinkHelpers.Add(sinkHelper);
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	public void remove_VectorOverflow(IGlobeDisplayEvents_VectorOverflowEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_aEventSinkHelpers != null)
			{
				int count = this.m_aEventSinkHelpers.Count;
				for (int i = 0;i < count;i++)
				{
					IGlobeDisplayEvents_SinkHelper sinkHelper = (IGlobeDisplayEvents_SinkHelper) this.m_aEventSinkHelpers[i];
					if (sinkHelper.m_VectorOverflowDelegate != null && sinkHelper.m_VectorOverflowDelegate.Equals(handler))
					{
						this.m_aEventSinkHelpers.RemoveAt(i);
						this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (count == 1)
						{
							Marshal.ReleaseComObject(this.m_ConnectionPoint);
							this.m_ConnectionPoint = null;
							this.m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	/// <summary>
	/// All add_ methods share one connection point but give each handler its own advise cookie, so
	/// the container can hold many connections from this provider at once.
	/// </summary>
	public void add_TileOverflow(IGlobeDisplayEvents_TileOverflowEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_ConnectionPoint == null)
			{
				Init();
			}
			IGlobeDisplayEvents_SinkHelper sinkHelper = new IGlobeDisplayEvents_SinkHelper();
			int cookie = 0;
			this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
			sinkHelper.m_dwCookie = cookie;
			sinkHelper.m_TileOverflowDelegate = handler;
			this.m_aEventSinkHelpers.Add(sinkHelper);
		}
		finally
		{
			Monitor.Exit(this);
		}
	}

	public void remove_TileOverflow(IGlobeDisplayEvents_TileOverflowEventHandler handler)
	{
		try
		{
			Monitor.Enter(this);
			if (this.m_aEventSinkHelpers != null)
			{
				int count = this.m_aEventSinkHelpers.Count;
				for (int i = 0;i < count;i++)
				{
					IGlobeDisplayEvents_SinkHelper sinkHelper = (IGlobeDisplayEvents_SinkHelper) this.m_aEventSinkHelpers[i];
					if (sinkHelper.m_TileOverflowDelegate != null && sinkHelper.m_TileOverflowDelegate.Equals(handler))
					{
						this.m_aEventSinkHelpers.RemoveAt(i);
						this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (count == 1)
						{
							Marshal.ReleaseComObject(this.m_ConnectionPoint);
							this.m_ConnectionPoint = null;
							this.m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		finally
		{
			Monitor.Exit(this);
		}
	}



	/// <summary>
	/// The cast throws InvalidCastException at construction if the object does not support
	/// IConnectionPointContainer. No connection is made until the first add_ call.
	/// </summary>
	public IGlobeDisplayEvents_EventProvider(object container)
	{
		this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) container;
	}

	/// <summary>
	/// Looks up a non-public instance method named Finalize on the runtime type by reflection and
	/// invokes it directly. It then calls GC.SuppressFinalize so the garbage collector does not run
	/// the finalizer a second time.
	/// </summary>
	public void Dispose()
	{
		this.GetType().GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null);
		GC.SuppressFinalize(this);
	}
}

}
