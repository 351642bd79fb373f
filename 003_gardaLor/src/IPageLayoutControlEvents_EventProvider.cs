/*
 * Bridges a COM source's connection-point events to .NET delegates for a fixed set of page-layout
 * events: mouse, key, drop, draw, extent, focus-map and page-size notifications. The constructor
 * keeps the source object as a connection-point container. The first add_ call, or the first one
 * after the last sink was removed, runs Init to look up the connection point and start the sink
 * list. Each add_ call creates its own sink helper, advises it, and records the cookie and the
 * delegate in a list shared by all event kinds. Each remove_ call unadvises the first matching
 * helper and, once none are left, releases the connection point so the cycle can start again.
 */
namespace gardaLor {
    using System;
    using System.Runtime.InteropServices;
    using System.Collections;

    internal sealed partial class IPageLayoutControlEvents_EventProvider
        : IPageLayoutControlEvents_Event, IDisposable {
        /// <summary>
        /// Source object cast in the constructor. Init asks it for the connection point each time
        /// the provider goes from zero sinks to one.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// List of every advised sink helper across all event kinds. It is null before the first
        /// add and again after the last remove, so every remove_ method checks it before use.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Connection point that all sinks are advised on. A null value also means Init must run
        /// before the next Advise.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the connection point for one outgoing interface and starts a fresh sink list.
        /// It is called only under the lock, from an add_ method, while m_ConnectionPoint is null.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            
            // The fixed GUID names the outgoing event interface requested from the container. If
            // FindConnectionPoint throws, neither field below is assigned, so the next add_ call
            // tries Init again.
            System.Guid guid = new System.Guid(0x8b476bc5, 0x4e54, 0x4105, 0xa7, 0x77, 0x33, 0xcd, 0xa2, 0xca, 0x66, 0x72);
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);

            this.m_ConnectionPoint = connectionPoint;
            // The new list replaces nothing live: the previous list was either never created or
            // already set to null by the last remove.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Subscribes one handler by giving it its own sink helper and its own COM advise.
        /// Subscribing the same delegate twice yields two helpers and two cookies, and each later
        /// remove_OnMouseDown takes away only one of them.
        /// </summary>
        public void add_OnMouseDown(IPageLayoutControlEvents_OnMouseDownEventHandler value) {
            // Locking on the instance keeps Init, Advise and the list update together. Two threads
            // adding at once cannot both run Init, and an add cannot interleave with a remove that
            // is releasing the connection point.
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                // Advise hands the sink to the COM source and returns the cookie that later
                // identifies this exact subscription to Unadvise.
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                // Only the mouse-down slot of this helper is filled and its other delegate fields
                // stay unset. This is what lets each remove_ method pick out helpers by its own
                // event's field.
                esh.m_OnMouseDownDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }
        /// <summary>
        /// Finds the first helper whose mouse-down delegate equals value, drops it from the list
        /// and unadvises it. Example: with list [A, B] both for mouse-down, remove(B) skips A at
        /// index 0, matches at index 1, then removes and unadvises it; count was 2, so the
        /// connection point stays. A later remove(A) sees count 1, matches, and releases the
        /// connection point.
        /// </summary>
        public void remove_OnMouseDown(IPageLayoutControlEvents_OnMouseDownEventHandler value) {
            lock(this) {
                // A null list means nothing is advised yet or the last sink was already removed,
                // so the call does nothing.
                if(this.m_aEventSinkHelpers != null) {
                    // Count is read once before the loop. It stays valid because the loop breaks
                    // right after the only RemoveAt, so the shifted indexes are never visited.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Helpers registered for other events have a null mouse-down field and
                            // are skipped. A null value never matches, because Equals(null) on a
                            // delegate returns false.
                            if(esh.m_OnMouseDownDelegate != null && esh.m_OnMouseDownDelegate.Equals(value)) {
                                // The helper leaves the list before Unadvise is called, so if
                                // Unadvise throws, the list no longer holds it.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                // Count was taken before RemoveAt, so a value of 1 here means the
                                // helper just removed was the last one of any event kind.
                                if(1 >= count) {
                                    // Releasing drops the runtime's reference to the connection
                                    // point. Setting both fields to null puts the provider back to
                                    // its starting state, so the next add_ call runs Init again.
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // The loop stops after one match, so duplicate subscriptions need
                                // one remove call each.
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        /// <summary>
        /// Follows the same subscription path as add_OnMouseDown but stores the handler in the
        /// mouse-up slot. Mouse-up and mouse-down handlers live in separate helpers within the same
        /// list.
        /// </summary>
        public void add_OnMouseUp(IPageLayoutControlEvents_OnMouseUpEventHandler value) {
            lock(this) {
                // Init runs only when no sinks exist. A provider already serving other event kinds
                // reuses the existing connection point.
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnMouseUpDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }
        /// <summary>
        /// Removal keyed on the mouse-up slot. Example: one mouse-down helper and one mouse-up
        /// helper give count 2, so removing the mouse-up handler unadvises it but keeps the
        /// connection point for the mouse-down one.
        /// </summary>
        public void remove_OnMouseUp(IPageLayoutControlEvents_OnMouseUpEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Delegate equality compares target and method, so a new delegate
                            // built from the same method on the same object still matches the one
                            // that was added.
                            if(esh.m_OnMouseUpDelegate != null && esh.m_OnMouseUpDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes a mouse-move handler. Each call costs one Advise on the COM side, so many
        /// handlers mean many sinks rather than one combined delegate.
        /// </summary>
        public void add_OnMouseMove(IPageLayoutControlEvents_OnMouseMoveEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                // The cookie is stored right after Advise returns. The remove path has no other
                // way to tell the COM source which sink to drop.
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnMouseMoveDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }
        /// <summary>
        /// Unsubscribes the first mouse-move helper equal to value. If nothing matches, the list
        /// and the connection point are left untouched.
        /// </summary>
        public void remove_OnMouseMove(IPageLayoutControlEvents_OnMouseMoveEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnMouseMoveDelegate != null && esh.m_OnMouseMoveDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                // When other helpers remain, count is at least 2 and the shared
                                // connection point is kept for them.
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes a double-click handler with its own sink and cookie, creating the connection
        /// point first if no sinks exist.
        /// </summary>
        public void add_OnDoubleClick(IPageLayoutControlEvents_OnDoubleClickEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                // The delegate is stored while the lock is still held, so no remove call can scan
                // this helper before its slot is set.
                esh.m_OnDoubleClickDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }

        /// <summary>
        /// Drops one double-click subscription. The scan runs in insertion order, so of two equal
        /// handlers the one added first is removed first.
        /// </summary>
        public void remove_OnDoubleClick(IPageLayoutControlEvents_OnDoubleClickEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Only the double-click slot is compared, so a helper for another
                            // event never matches here, even if it wraps the same method.
                            if(esh.m_OnDoubleClickDelegate != null && esh.m_OnDoubleClickDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes a key-down handler. The new helper is appended to the end of the shared list.
        /// </summary>
        public void add_OnKeyDown(IPageLayoutControlEvents_OnKeyDownEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                // If Advise throws, the helper is never added to the list, so no cookie is kept
                // for a sink that was not advised.
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnKeyDownDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }

        /// <summary>
        /// Unsubscribes one key-down handler, using the cookie saved when it was added.
        /// </summary>
        public void remove_OnKeyDown(IPageLayoutControlEvents_OnKeyDownEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnKeyDownDelegate != null && esh.m_OnKeyDownDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise uses this helper's own cookie, so only this sink stops
                                // receiving events. Other sinks on the same connection point keep
                                // receiving them.
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Subscribes a key-up handler under the provider lock, using the same steps as the other
        /// add_ methods.
        /// </summary>
        public void add_OnKeyUp(IPageLayoutControlEvents_OnKeyUpEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnKeyUpDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }

        /// <summary>
        /// Unsubscribes one key-up handler. Calling it when nothing was ever added returns at the
        /// null-list check.
        /// </summary>
        public void remove_OnKeyUp(IPageLayoutControlEvents_OnKeyUpEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnKeyUpDelegate != null && esh.m_OnKeyUpDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                // Only the removal that empties the list releases the connection
                                // point; earlier removals leave it in place.
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes a drop handler, looking up the connection point on first use.
        /// </summary>
        public void add_OnOleDrop(IPageLayoutControlEvents_OnOleDropEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnOleDropDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }
        /// <summary>
        /// Unsubscribes the first drop helper whose delegate equals value.
        /// </summary>
        public void remove_OnOleDrop(IPageLayoutControlEvents_OnOleDropEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnOleDropDelegate != null && esh.m_OnOleDropDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    // Setting the list to null as well as the connection point
                                    // makes later remove_ calls stop at their null check instead
                                    // of scanning an empty list.
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes a view-refreshed handler. Several handlers for this event become several
        /// independent sinks.
        /// </summary>
        public void add_OnViewRefreshed(IPageLayoutControlEvents_OnViewRefreshedEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                // Every subscription advises the same connection point, so the COM source holds
                // one sink per handler across all event kinds.
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnViewRefreshedDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }
        /// <summary>
        /// Unsubscribes one view-refreshed handler, matching on its own slot only.
        /// </summary>
        public void remove_OnViewRefreshed(IPageLayoutControlEvents_OnViewRefreshedEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnViewRefreshedDelegate != null && esh.m_OnViewRefreshedDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                // Example: with sinks for view-refreshed, key-up and drop (count
                                // 3), removing the view-refreshed one leaves two, so nothing is
                                // released.
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }

        /// <summary>
        /// Subscribes an after-draw handler in its own helper.
        /// </summary>
        public void add_OnAfterDraw(IPageLayoutControlEvents_OnAfterDrawEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnAfterDrawDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }
        /// <summary>
        /// Unsubscribes one after-draw handler. The list shrinks by exactly one entry when a match
        /// is found and is unchanged otherwise.
        /// </summary>
        public void remove_OnAfterDraw(IPageLayoutControlEvents_OnAfterDrawEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnAfterDrawDelegate != null && esh.m_OnAfterDrawDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                // Example: a single after-draw subscription gives count 1, so
                                // removing it also releases the connection point and resets both
                                // fields.
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        
        /// <summary>
        /// Subscribes an extent-updated handler, running Init first when no connection point is
        /// held.
        /// </summary>
        public void add_OnExtentUpdated(IPageLayoutControlEvents_OnExtentUpdatedEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                // The cookie written by Advise is copied into the helper before the helper is
                // added to the list, so every listed helper carries a cookie.
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnExtentUpdatedDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }

        /// <summary>
        /// Unsubscribes one extent-updated handler by delegate equality.
        /// </summary>
        public void remove_OnExtentUpdated(IPageLayoutControlEvents_OnExtentUpdatedEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnExtentUpdatedDelegate != null && esh.m_OnExtentUpdatedDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // The stored cookie is passed back unchanged; it is the only link
                                // between this helper and the COM source's sink table.
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes a full-extent-updated handler.
        /// </summary>
        public void add_OnFullExtentUpdated(IPageLayoutControlEvents_OnFullExtentUpdatedEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnFullExtentUpdatedDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }
        /// <summary>
        /// Unsubscribes one full-extent-updated handler. A handler added twice must be removed
        /// twice before its sinks are gone.
        /// </summary>
        public void remove_OnFullExtentUpdated(IPageLayoutControlEvents_OnFullExtentUpdatedEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnFullExtentUpdatedDelegate != null && esh.m_OnFullExtentUpdatedDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                // The count test uses the value read before RemoveAt, so it still
                                // reflects the list size including the removed helper.
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes a focus-map-changed handler in a new helper and sink.
        /// </summary>
        public void add_OnFocusMapChanged(IPageLayoutControlEvents_OnFocusMapChangedEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnFocusMapChangedDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }
        /// <summary>
        /// Unsubscribes one focus-map-changed handler. When the list is empty or null, the call
        /// does nothing.
        /// </summary>
        public void remove_OnFocusMapChanged(IPageLayoutControlEvents_OnFocusMapChangedEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnFocusMapChangedDelegate != null && esh.m_OnFocusMapChangedDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                // Only after this helper was the last one is the connection point
                                // released, so the reference is not dropped while other sinks
                                // depend on it.
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes a page-size-changed handler. The lock makes the lazy Init and the list append
        /// atomic with respect to other add and remove calls.
        /// </summary>
        public void add_OnPageSizeChanged(IPageLayoutControlEvents_OnPageSizeChangedEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnPageSizeChangedDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }
        /// <summary>
        /// Unsubscribes one page-size-changed handler, skipping helpers whose page-size slot is
        /// null.
        /// </summary>
        public void remove_OnPageSizeChanged(IPageLayoutControlEvents_OnPageSizeChangedEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnPageSizeChangedDelegate != null && esh.m_OnPageSizeChangedDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                // Example: two page-size helpers give count 2; the first remove
                                // keeps the connection point, and the second sees count 1 and
                                // releases it.
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes a page-layout-replaced handler with its own cookie.
        /// </summary>
        public void add_OnPageLayoutReplaced(IPageLayoutControlEvents_OnPageLayoutReplacedEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnPageLayoutReplacedDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }
        /// <summary>
        /// Unsubscribes one page-layout-replaced handler; only the first equal helper found is
        /// removed.
        /// </summary>
        public void remove_OnPageLayoutReplaced(IPageLayoutControlEvents_OnPageLayoutReplacedEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnPageLayoutReplacedDelegate != null && esh.m_OnPageLayoutReplacedDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // The helper was already removed from the list, so this sink is
                                // neither scanned again nor unadvised twice by a later call.
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes a before-screen-draw handler, creating the connection point if this is the
        /// first sink.
        /// </summary>
        public void add_OnBeforeScreenDraw(IPageLayoutControlEvents_OnBeforeScreenDrawEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnBeforeScreenDrawDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }
        /// <summary>
        /// Unsubscribes one before-screen-draw handler.
        /// </summary>
        public void remove_OnBeforeScreenDraw(IPageLayoutControlEvents_OnBeforeScreenDrawEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnBeforeScreenDrawDelegate != null && esh.m_OnBeforeScreenDrawDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                // Reaching zero sinks through any event's remove method resets the
                                // provider in the same way, whichever event the last handler
                                // belonged to.
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes an after-screen-draw handler in its own helper.
        /// </summary>
        public void add_OnAfterScreenDraw(IPageLayoutControlEvents_OnAfterScreenDrawEventHandler value) {
            lock(this) {
                if(m_ConnectionPoint == null) {
                    this.Init();
                }
                IPageLayoutControlEvents_SinkHelper esh = new IPageLayoutControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(esh, out cookie);
                esh.m_dwCookie = cookie;
                esh.m_OnAfterScreenDrawDelegate = value;
                this.m_aEventSinkHelpers.Add(esh);
            }
        }
        /// <summary>
        /// Unsubscribes one after-screen-draw handler, matching on the after-screen-draw slot and
        /// comparing delegates by target and method.
        /// </summary>
        public void remove_OnAfterScreenDraw(IPageLayoutControlEvents_OnAfterScreenDrawEventHandler value) {
            lock(this) {
                if(this.m_aEventSinkHelpers != null) {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if(0 < count) {
                        do {
                            IPageLayoutControlEvents_SinkHelper esh = ((IPageLayoutControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if(esh.m_OnAfterScreenDrawDelegate != null && esh.m_OnAfterScreenDrawDelegate.Equals(value)) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(esh.m_dwCookie);
                                // Once the release has run, a later add_ call for any event runs
                                // Init again and looks up a fresh connection point.
                                if(1 >= count) {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                        }
                        while(index < count);
                    }
                }
            }
        }
        
        /// <summary>
        /// Stores the source as a connection-point container. For a COM object the cast queries for
        /// that interface and throws InvalidCastException if it is missing. No connection point is
        /// requested until the first add_ call.
        /// </summary>
        public IPageLayoutControlEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// MethodInfo.Invoke dispatches virtually, so invoking object.Finalize on this instance
        /// runs whatever finalizer the type has now. GC.SuppressFinalize then keeps the garbage
        /// collector from running it again later.
        /// </summary>
        public void Dispose() {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }
}
