/*
 * Bridges COM connection-point events from ArcGIS objects to .NET delegates for three outgoing
 * interfaces: active view events, map frame events and property sheet events. Each event provider
 * wraps an object cast to IConnectionPointContainer. On the first add_ call it finds the matching
 * connection point by interface ID and starts a list of sinks. Each add_ call creates a new sink
 * helper, advises it, and stores the returned cookie and the delegate on it; each remove_ call
 * finds the first sink holding an equal delegate, unadvises it and, if it was the last sink,
 * releases the connection point and resets both fields so the next add_ starts over. All add and
 * remove calls lock the provider instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;

using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.SystemUI;

namespace gardaLor
{

	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Event provider class for IActiveViewEvents.
	/// </summary>
	internal sealed partial class IActiveViewEvents_EventProvider : IActiveViewEvents_Event, IDisposable
	{
		// Sink helper management fields
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer = null;
		/// <summary>
		/// Holds one sink per successful add_ call, across every event kind of the interface. It is
		/// null until Init runs and is set back to null when the last sink is removed; the remove_
		/// methods treat null as "nothing subscribed".
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers = null;
		/// <summary>
		/// Null means no connection point is held. The add_ methods test this field, not the list,
		/// to decide whether Init must run first.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint = null;

		/// <summary>
		/// Looks up the connection point for the outgoing interface and starts an empty sink list.
		/// It is only called under the lock from an add_ method while m_ConnectionPoint is null. If
		/// FindConnectionPoint throws, neither field is assigned, so the next add_ call tries the
		/// lookup again.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
			// The 16 bytes form the interface ID that names this provider's outgoing interface to
			// the container.
			Guid guid = new Guid(new byte[] {(byte)64,(byte)89,(byte)156,(byte)231,(byte)221,(byte)82,(byte)208,(byte)17,(byte)152,(byte)190,(byte)0,(byte)128,(byte)95,(byte)124,(byte)237,(byte)33});
			this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			// A new list is created on every Init, matching the remove_ methods, which null the
			// list together with the connection point.
			this.m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Subscribes a handler by giving it its own sink on the connection point rather than
		/// combining delegates. Adding the same delegate twice therefore makes two sinks, two
		/// cookies and two list entries, and each remove_ContentsChanged call takes away one of
		/// them.
		/// </summary>
		public void add_ContentsChanged(IActiveViewEvents_ContentsChangedEventHandler aContentsChangedDelegate)
		{
			// Locking the instance serializes every add_ and remove_ call on this provider, and
			// also any outside code that locks the same object. The finally block releases the
			// lock even when Init or Advise throws.
			System.Threading.Monitor.Enter(this);
			try
			{
				// Connects lazily: the first subscription of any event kind triggers the lookup,
				// and so does the first one after the last sink was removed.
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = new IActiveViewEvents_SinkHelper();
				int cookie = 0;
				// Advise hands the sink to the COM object, which calls it back for the interface's
				// events. The cookie it returns is the handle Unadvise needs later. If Advise
				// throws, the sink never reaches the list, while a connection point found by Init
				// stays held.
				this.m_ConnectionPoint.Advise(aActiveViewEventsSinkHelper, out cookie);
				// Keeping the cookie on the sink lets a remove_ call go from the delegate alone to
				// the matching subscription.
				aActiveViewEventsSinkHelper.m_dwCookie = cookie;
				aActiveViewEventsSinkHelper.m_ContentsChangedDelegate = aContentsChangedDelegate;
				this.m_aEventSinkHelpers.Add(aActiveViewEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes only the first sink whose ContentsChanged delegate equals the argument. Delegate
		/// equality compares target and method, so a new delegate built from the same instance
		/// method still matches. A delegate that was never added, or null, leaves everything
		/// unchanged.
		/// </summary>
		public void remove_ContentsChanged(IActiveViewEvents_ContentsChangedEventHandler aContentsChangedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				// Null here means no subscription is active: either no add_ has run yet, or the
				// last sink was removed.
				if (this.m_aEventSinkHelpers != null)
				{
					// Count is read before removal, so it still includes the sink being removed.
					// For example, with three sinks it is 3; one goes, two remain, and the
					// connection point is kept.
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = (IActiveViewEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						// The null check skips sinks made for other event kinds, because each add_
						// sets only one delegate field on its sink.
						if (aActiveViewEventsSinkHelper.m_ContentsChangedDelegate != null && aActiveViewEventsSinkHelper.m_ContentsChangedDelegate.Equals(aContentsChangedDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							// Unadvise with the stored cookie tells the COM object to stop calling
							// this sink.
							this.m_ConnectionPoint.Unadvise(aActiveViewEventsSinkHelper.m_dwCookie);
							// Count == 1 means the removed sink was the only one across all event
							// kinds. The connection point's runtime wrapper is then released and
							// both fields are reset, so the next add_ calls Init again. With one
							// ContentsChanged sink and one ItemAdded sink, removing either leaves
							// Count at 2 and keeps the connection.
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							// Breaking right after RemoveAt matters. The loop bound was fixed
							// before the removal, and continuing would walk shifted indexes up to
							// a bound that is now one past the end of the list.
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
		/// Follows the same subscription path as add_ContentsChanged. Only the delegate field
		/// written on the new sink differs, and that is what lets remove_ContentsCleared tell its
		/// sinks apart from the others in the shared list.
		/// </summary>
		public void add_ContentsCleared(IActiveViewEvents_ContentsClearedEventHandler aContentsClearedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = new IActiveViewEvents_SinkHelper();
				int cookie = 0;
				this.m_ConnectionPoint.Advise(aActiveViewEventsSinkHelper, out cookie);
				aActiveViewEventsSinkHelper.m_dwCookie = cookie;
				aActiveViewEventsSinkHelper.m_ContentsClearedDelegate = aContentsClearedDelegate;
				this.m_aEventSinkHelpers.Add(aActiveViewEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Searches the shared list for a sink whose ContentsCleared field equals the argument.
		/// Sinks of other kinds are passed over because that field is null on them.
		/// </summary>
		public void remove_ContentsCleared(IActiveViewEvents_ContentsClearedEventHandler aContentsClearedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = (IActiveViewEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						if (aActiveViewEventsSinkHelper.m_ContentsClearedDelegate != null && aActiveViewEventsSinkHelper.m_ContentsClearedDelegate.Equals(aContentsClearedDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(aActiveViewEventsSinkHelper.m_dwCookie);
							// The list held only this sink, so the whole connection is torn down
							// rather than just this subscription.
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Every sink, whatever delegate it carries, is advised on the same connection point, so
		/// the COM object calls each listed sink for each event of the interface.
		/// </summary>
		public void add_ItemAdded(IActiveViewEvents_ItemAddedEventHandler aItemAddedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = new IActiveViewEvents_SinkHelper();
				int cookie = 0;
				this.m_ConnectionPoint.Advise(aActiveViewEventsSinkHelper, out cookie);
				aActiveViewEventsSinkHelper.m_dwCookie = cookie;
				aActiveViewEventsSinkHelper.m_ItemAddedDelegate = aItemAddedDelegate;
				this.m_aEventSinkHelpers.Add(aActiveViewEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// If the same ItemAdded delegate was added twice, one call removes the sink added earlier
		/// and leaves the later one subscribed.
		/// </summary>
		public void remove_ItemAdded(IActiveViewEvents_ItemAddedEventHandler aItemAddedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = (IActiveViewEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						if (aActiveViewEventsSinkHelper.m_ItemAddedDelegate != null && aActiveViewEventsSinkHelper.m_ItemAddedDelegate.Equals(aItemAddedDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(aActiveViewEventsSinkHelper.m_dwCookie);
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// A null delegate is not rejected here: the sink is still advised and listed, but no
		/// remove_ItemDeleted call can match it, because the search skips null fields.
		/// </summary>
		public void add_ItemDeleted(IActiveViewEvents_ItemDeletedEventHandler aItemDeletedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = new IActiveViewEvents_SinkHelper();
				int cookie = 0;
				this.m_ConnectionPoint.Advise(aActiveViewEventsSinkHelper, out cookie);
				aActiveViewEventsSinkHelper.m_dwCookie = cookie;
				aActiveViewEventsSinkHelper.m_ItemDeletedDelegate = aItemDeletedDelegate;
				this.m_aEventSinkHelpers.Add(aActiveViewEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Holding the lock across the search, Unadvise and the reset keeps a concurrent add_ from
		/// running Init between the list update and the nulling of the fields.
		/// </summary>
		public void remove_ItemDeleted(IActiveViewEvents_ItemDeletedEventHandler aItemDeletedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = (IActiveViewEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						if (aActiveViewEventsSinkHelper.m_ItemDeletedDelegate != null && aActiveViewEventsSinkHelper.m_ItemDeletedDelegate.Equals(aItemDeletedDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							// The cookie is the one stored by add_ItemDeleted for this very sink,
							// so only this subscription is cut.
							this.m_ConnectionPoint.Unadvise(aActiveViewEventsSinkHelper.m_dwCookie);
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Shares the connection point and list with the other event kinds; only
		/// m_ItemReorderedDelegate is set on the new sink.
		/// </summary>
		public void add_ItemReordered(IActiveViewEvents_ItemReorderedEventHandler aItemReorderedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = new IActiveViewEvents_SinkHelper();
				int cookie = 0;
				this.m_ConnectionPoint.Advise(aActiveViewEventsSinkHelper, out cookie);
				aActiveViewEventsSinkHelper.m_dwCookie = cookie;
				aActiveViewEventsSinkHelper.m_ItemReorderedDelegate = aItemReorderedDelegate;
				this.m_aEventSinkHelpers.Add(aActiveViewEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Matches on m_ItemReorderedDelegate only. A delegate registered through a different add_
		/// method is never found here, even if it is the same delegate object.
		/// </summary>
		public void remove_ItemReordered(IActiveViewEvents_ItemReorderedEventHandler aItemReorderedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = (IActiveViewEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						if (aActiveViewEventsSinkHelper.m_ItemReorderedDelegate != null && aActiveViewEventsSinkHelper.m_ItemReorderedDelegate.Equals(aItemReorderedDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(aActiveViewEventsSinkHelper.m_dwCookie);
							// The last remaining sink was removed, so the connection point is
							// released and Init must run again on the next add_.
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// A subscription costs one Advise call and one list entry. Ten SelectionChanged handlers
		/// mean ten sinks and ten cookies on the same connection point.
		/// </summary>
		public void add_SelectionChanged(IActiveViewEvents_SelectionChangedEventHandler aSelectionChangedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = new IActiveViewEvents_SinkHelper();
				int cookie = 0;
				this.m_ConnectionPoint.Advise(aActiveViewEventsSinkHelper, out cookie);
				aActiveViewEventsSinkHelper.m_dwCookie = cookie;
				aActiveViewEventsSinkHelper.m_SelectionChangedDelegate = aSelectionChangedDelegate;
				this.m_aEventSinkHelpers.Add(aActiveViewEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Returns silently when the list is null or no sink matches; nothing is reported back to
		/// the caller.
		/// </summary>
		public void remove_SelectionChanged(IActiveViewEvents_SelectionChangedEventHandler aSelectionChangedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = (IActiveViewEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						if (aActiveViewEventsSinkHelper.m_SelectionChangedDelegate != null && aActiveViewEventsSinkHelper.m_SelectionChangedDelegate.Equals(aSelectionChangedDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(aActiveViewEventsSinkHelper.m_dwCookie);
							// Count is the size before RemoveAt: a value of 1 means the list is
							// now empty.
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The lock is taken before the null test on m_ConnectionPoint, so two threads subscribing
		/// at once cannot both run Init.
		/// </summary>
		public void add_ViewRefreshed(IActiveViewEvents_ViewRefreshedEventHandler aViewRefreshedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = new IActiveViewEvents_SinkHelper();
				int cookie = 0;
				this.m_ConnectionPoint.Advise(aActiveViewEventsSinkHelper, out cookie);
				aActiveViewEventsSinkHelper.m_dwCookie = cookie;
				aActiveViewEventsSinkHelper.m_ViewRefreshedDelegate = aViewRefreshedDelegate;
				this.m_aEventSinkHelpers.Add(aActiveViewEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Breaks after the first hit, so each call undoes at most one add_ViewRefreshed call.
		/// </summary>
		public void remove_ViewRefreshed(IActiveViewEvents_ViewRefreshedEventHandler aViewRefreshedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = (IActiveViewEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						if (aActiveViewEventsSinkHelper.m_ViewRefreshedDelegate != null && aActiveViewEventsSinkHelper.m_ViewRefreshedDelegate.Equals(aViewRefreshedDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(aActiveViewEventsSinkHelper.m_dwCookie);
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same lazy Init, Advise and record steps as the other add_ methods, writing
		/// m_AfterDrawDelegate on the new sink.
		/// </summary>
		public void add_AfterDraw(IActiveViewEvents_AfterDrawEventHandler aAfterDrawDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = new IActiveViewEvents_SinkHelper();
				int cookie = 0;
				this.m_ConnectionPoint.Advise(aActiveViewEventsSinkHelper, out cookie);
				aActiveViewEventsSinkHelper.m_dwCookie = cookie;
				aActiveViewEventsSinkHelper.m_AfterDrawDelegate = aAfterDrawDelegate;
				this.m_aEventSinkHelpers.Add(aActiveViewEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Compares with Equals on the stored delegate. A multicast delegate matches only another
		/// with an equal invocation list.
		/// </summary>
		public void remove_AfterDraw(IActiveViewEvents_AfterDrawEventHandler aAfterDrawDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = (IActiveViewEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						if (aActiveViewEventsSinkHelper.m_AfterDrawDelegate != null && aActiveViewEventsSinkHelper.m_AfterDrawDelegate.Equals(aAfterDrawDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(aActiveViewEventsSinkHelper.m_dwCookie);
							// Tearing down here means the next subscription of any event kind
							// looks up the connection point again.
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Writes m_AfterItemDrawDelegate on the new sink after Advise has already returned its
		/// cookie.
		/// </summary>
		public void add_AfterItemDraw(IActiveViewEvents_AfterItemDrawEventHandler aAfterItemDrawDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = new IActiveViewEvents_SinkHelper();
				int cookie = 0;
				this.m_ConnectionPoint.Advise(aActiveViewEventsSinkHelper, out cookie);
				aActiveViewEventsSinkHelper.m_dwCookie = cookie;
				aActiveViewEventsSinkHelper.m_AfterItemDrawDelegate = aAfterItemDrawDelegate;
				this.m_aEventSinkHelpers.Add(aActiveViewEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// The list is shared by all event kinds, so the index found here can point past sinks of
		/// other kinds.
		/// </summary>
		public void remove_AfterItemDraw(IActiveViewEvents_AfterItemDrawEventHandler aAfterItemDrawDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = (IActiveViewEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						if (aActiveViewEventsSinkHelper.m_AfterItemDrawDelegate != null && aActiveViewEventsSinkHelper.m_AfterItemDrawDelegate.Equals(aAfterItemDrawDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(aActiveViewEventsSinkHelper.m_dwCookie);
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Adds one more sink to the shared connection for FocusMapChanged handlers.
		/// </summary>
		public void add_FocusMapChanged(IActiveViewEvents_FocusMapChangedEventHandler aFocusMapChangedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = new IActiveViewEvents_SinkHelper();
				int cookie = 0;
				this.m_ConnectionPoint.Advise(aActiveViewEventsSinkHelper, out cookie);
				aActiveViewEventsSinkHelper.m_dwCookie = cookie;
				aActiveViewEventsSinkHelper.m_FocusMapChangedDelegate = aFocusMapChangedDelegate;
				this.m_aEventSinkHelpers.Add(aActiveViewEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Unadvise runs only for a matched sink; an unmatched delegate causes no COM call at all.
		/// </summary>
		public void remove_FocusMapChanged(IActiveViewEvents_FocusMapChangedEventHandler aFocusMapChangedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = (IActiveViewEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						if (aActiveViewEventsSinkHelper.m_FocusMapChangedDelegate != null && aActiveViewEventsSinkHelper.m_FocusMapChangedDelegate.Equals(aFocusMapChangedDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(aActiveViewEventsSinkHelper.m_dwCookie);
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Last add_ method of this provider; it follows the same lock, lazy Init, Advise and
		/// record order as the rest.
		/// </summary>
		public void add_SpatialReferenceChanged(IActiveViewEvents_SpatialReferenceChangedEventHandler aSpatialReferenceChangedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = new IActiveViewEvents_SinkHelper();
				int cookie = 0;
				this.m_ConnectionPoint.Advise(aActiveViewEventsSinkHelper, out cookie);
				aActiveViewEventsSinkHelper.m_dwCookie = cookie;
				aActiveViewEventsSinkHelper.m_SpatialReferenceChangedDelegate = aSpatialReferenceChangedDelegate;
				this.m_aEventSinkHelpers.Add(aActiveViewEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// After this call removes the final sink of any kind, both fields are null, as they were
		/// before the first add_.
		/// </summary>
		public void remove_SpatialReferenceChanged(IActiveViewEvents_SpatialReferenceChangedEventHandler aSpatialReferenceChangedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IActiveViewEvents_SinkHelper aActiveViewEventsSinkHelper = (IActiveViewEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						if (aActiveViewEventsSinkHelper.m_SpatialReferenceChangedDelegate != null && aActiveViewEventsSinkHelper.m_SpatialReferenceChangedDelegate.Equals(aSpatialReferenceChangedDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(aActiveViewEventsSinkHelper.m_dwCookie);
							// The released wrapper is dropped from m_ConnectionPoint right away,
							// so no later call reaches it.
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The cast throws InvalidCastException if connectionPointContainer does not implement
		/// IConnectionPointContainer; no connection point is looked up until the first add.
		/// </summary>
		public IActiveViewEvents_EventProvider(object connectionPointContainer)
		{
			this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
		}

		/// <summary>
		/// Runs the instance's Finalize through reflection, since C# code cannot call it by name;
		/// MethodInfo.Invoke dispatches virtually, so the most derived override runs.
		/// GC.SuppressFinalize then keeps the collector from finalizing the object a second time.
		/// </summary>
		public void Dispose()
		{
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
}

namespace gardaLor
{

	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Sink helper class for IMapFrameEvents.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class IMapFrameEvents_SinkHelper : IMapFrameEvents
	{

		/// <summary>
		/// Set by add_MapFrameResized right after Advise returns; while it is null the sink ignores
		/// callbacks.
		/// </summary>
		public IMapFrameEvents_MapFrameResizedEventHandler m_MapFrameResizedDelegate = null;
		/// <summary>
		/// Cookie returned by Advise; remove_MapFrameResized passes it to Unadvise.
		/// </summary>
		public int m_dwCookie = 0;

		/// <summary>
		/// Called by the COM object through IMapFrameEvents. The null check covers a callback
		/// arriving between Advise and the storing of the delegate, since Advise runs first.
		/// </summary>
		public void MapFrameResized()
		{
			if (this.m_MapFrameResizedDelegate != null)
			{
				this.m_MapFrameResizedDelegate();
			}
		}

		/// <summary>
		/// Internal, so only code in this assembly, such as the provider below, creates sinks.
		/// </summary>
		internal IMapFrameEvents_SinkHelper()
		{
		}
	}

	/// <summary>
	/// Event provider class for IMapFrameEvents.
	/// </summary>
	internal sealed partial class IMapFrameEvents_EventProvider : IMapFrameEvents_Event, IDisposable
	{
		// Sink helper management fields
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer = null;
		/// <summary>
		/// One entry per advised sink; null when no MapFrameResized handler is subscribed.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers = null;
		/// <summary>
		/// Null until the first add_MapFrameResized and again after the last handler is removed.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint = null;

		/// <summary>
		/// Finds the map frame events connection point and starts the sink list. It runs under the
		/// lock, only while no connection point is held.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
			// Interface ID of the map frame event interface, given as raw bytes.
			Guid guid = new Guid(new byte[] {(byte)235,(byte)21,(byte)49,(byte)254,(byte)108,(byte)237,(byte)208,(byte)17,(byte)134,(byte)131,(byte)0,(byte)0,(byte)248,(byte)117,(byte)23,(byte)32});
			this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			this.m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Each call advises a separate sink, so every subscribed delegate is called once per
		/// MapFrameResized callback, in whatever order the COM object calls its sinks.
		/// </summary>
		public void add_MapFrameResized(IMapFrameEvents_MapFrameResizedEventHandler aMapFrameResizedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IMapFrameEvents_SinkHelper aMapFrameEventsSinkHelper = new IMapFrameEvents_SinkHelper();
				int cookie = 0;
				this.m_ConnectionPoint.Advise(aMapFrameEventsSinkHelper, out cookie);
				aMapFrameEventsSinkHelper.m_dwCookie = cookie;
				aMapFrameEventsSinkHelper.m_MapFrameResizedDelegate = aMapFrameResizedDelegate;
				this.m_aEventSinkHelpers.Add(aMapFrameEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// With a single event kind, the list holds only MapFrameResized sinks, so Count == 1 below
		/// means the last handler of this provider is going.
		/// </summary>
		public void remove_MapFrameResized(IMapFrameEvents_MapFrameResizedEventHandler aMapFrameResizedDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					// Read before RemoveAt, so a list of two gives 2 here and the connection
					// survives the removal.
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IMapFrameEvents_SinkHelper aMapFrameEventsSinkHelper = (IMapFrameEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						if (aMapFrameEventsSinkHelper.m_MapFrameResizedDelegate != null && aMapFrameEventsSinkHelper.m_MapFrameResizedDelegate.Equals(aMapFrameResizedDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(aMapFrameEventsSinkHelper.m_dwCookie);
							// The last sink is gone: release the wrapper and null both fields so
							// add_MapFrameResized will run Init again.
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Throws InvalidCastException if connectionPointContainer does not implement IConnectionPointContainer.
		/// </summary>
		public IMapFrameEvents_EventProvider(object connectionPointContainer)
		{
			this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
		}

		/// <summary>
		/// Same reflective Finalize call and suppression as the active view provider.
		/// </summary>
		public void Dispose()
		{
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
}



namespace gardaLor
{

	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Sink helper class for IComPropertySheetEvents.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class IComPropertySheetEvents_SinkHelper : IComPropertySheetEvents
	{

		/// <summary>
		/// Stored by add_OnApply after Advise; callbacks that arrive while it is null do nothing.
		/// </summary>
		public IComPropertySheetEvents_OnApplyEventHandler m_OnApplyDelegate = null;
		/// <summary>
		/// Cookie from Advise, used by remove_OnApply to unadvise exactly this sink.
		/// </summary>
		public int m_dwCookie = 0;

		/// <summary>
		/// COM callback for OnApply; forwards to the stored delegate, if one is set.
		/// </summary>
		public void OnApply()
		{
			if (this.m_OnApplyDelegate != null)
			{
				this.m_OnApplyDelegate();
			}
		}

		/// <summary>
		/// Internal constructor; sinks are created by the provider, which then advises and records
		/// them.
		/// </summary>
		internal IComPropertySheetEvents_SinkHelper()
		{
		}
	}

	/// <summary>
	/// Event provider class for IComPropertySheetEvents.
	/// </summary>
	internal sealed partial class IComPropertySheetEvents_EventProvider : IComPropertySheetEvents_Event, IDisposable
	{
		// Sink helper management fields
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer = null;
		/// <summary>
		/// Sinks for OnApply handlers, one per add_OnApply call; null when none are subscribed.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers = null;
		/// <summary>
		/// Tested by add_OnApply to decide whether Init must look the connection point up first.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint = null;

		/// <summary>
		/// Looks up the property sheet events connection point and creates the sink list; it is
		/// re-run after the last handler has been removed.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
			// Interface ID of the property sheet event interface, given as raw bytes.
			Guid guid = new Guid(new byte[] {(byte)248,(byte)87,(byte)123,(byte)107,(byte)101,(byte)87,(byte)208,(byte)17,(byte)146,(byte)217,(byte)0,(byte)128,(byte)95,(byte)124,(byte)40,(byte)176});
			this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			this.m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Lock, lazy Init, Advise, then record cookie and delegate: the same order as the other
		/// providers, so the sink is advised before its delegate is set.
		/// </summary>
		public void add_OnApply(IComPropertySheetEvents_OnApplyEventHandler aOnApplyDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IComPropertySheetEvents_SinkHelper aComPropertySheetEventsSinkHelper = new IComPropertySheetEvents_SinkHelper();
				int cookie = 0;
				this.m_ConnectionPoint.Advise(aComPropertySheetEventsSinkHelper, out cookie);
				aComPropertySheetEventsSinkHelper.m_dwCookie = cookie;
				aComPropertySheetEventsSinkHelper.m_OnApplyDelegate = aOnApplyDelegate;
				this.m_aEventSinkHelpers.Add(aComPropertySheetEventsSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first sink whose OnApply delegate equals the argument; a second registration
		/// of the same delegate stays until a further call.
		/// </summary>
		public void remove_OnApply(IComPropertySheetEvents_OnApplyEventHandler aOnApplyDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					// Count includes the sink about to be removed; a value of 1 triggers the full
					// teardown below.
					int Count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < Count; i++)
					{
						IComPropertySheetEvents_SinkHelper aComPropertySheetEventsSinkHelper = (IComPropertySheetEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						if (aComPropertySheetEventsSinkHelper.m_OnApplyDelegate != null && aComPropertySheetEventsSinkHelper.m_OnApplyDelegate.Equals(aOnApplyDelegate))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(aComPropertySheetEventsSinkHelper.m_dwCookie);
							// Only sink left: release the connection point wrapper and reset both
							// fields.
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Throws InvalidCastException if connectionPointContainer lacks IConnectionPointContainer; the lookup is
		/// deferred to the first add.
		/// </summary>
		public IComPropertySheetEvents_EventProvider(object connectionPointContainer)
		{
			this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
		}

		/// <summary>
		/// Same reflective Finalize call as the other providers; SuppressFinalize prevents a second
		/// run by the garbage collector.
		/// </summary>
		public void Dispose()
		{
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
}
