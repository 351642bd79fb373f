/*
 * Connects .NET handlers for eight table-of-contents control events (mouse down, up and move,
 * double click, key down and up, and beginning and ending a label edit) to a COM connection point.
 * The constructor only keeps the connection point container. The first add of any event calls Init
 * to find the connection point and start a sink list shared by all eight events. Each add advises
 * a new sink holding just that one delegate, and each remove unadvises the first matching sink.
 * The connection point is released once the list would be empty. Every add and remove locks on the
 * instance.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace gardaLor
{
  internal sealed partial class ITOCControlEvents_EventProvider: ITOCControlEvents_Event, IDisposable
  {
    /// <summary>
    /// Kept after the connection point is released, so a later add can find it again.
    /// </summary>
    private IConnectionPointContainer m_ConnectionPointContainer;
    /// <summary>
    /// Holds every sink, whatever its event, in the order added; its count decides when the
    /// connection point is released.
    /// </summary>
    private ArrayList m_aEventSinkHelpers;
    /// <summary>
    /// Null until the first add and again after the last remove; add methods use it to decide
    /// whether Init must run.
    /// </summary>
    private IConnectionPoint m_ConnectionPoint;

    /// <summary>
    /// Finds the connection point for the interface ID built from the byte array and starts an
    /// empty list; callers hold the instance lock.
    /// </summary>
    private void Init()
    {
        IConnectionPoint tempConnectionPoint = null;
        Guid tempGUID = new Guid(new byte[] { 235, 92, 183, 214, 20, 238, 60, 76, 131, 217, 29, 29, 140, 120, 40, 199 });
        m_ConnectionPointContainer.FindConnectionPoint(ref tempGUID, out tempConnectionPoint);
        m_ConnectionPoint = tempConnectionPoint;
        m_aEventSinkHelpers = new ArrayList();
    }

    public void add_OnMouseDown(ITOCControlEvents_OnMouseDownEventHandler value)
    {
    lock(this)
    {
        // The connection is made lazily: nothing is looked up until a handler is added, and after
        // the last remove this runs Init again.
        if (m_ConnectionPoint == null)
          Init();
        // One sink per handler, each with its own Advise cookie, so handlers can be removed
        // independently.
        ITOCControlEvents_SinkHelper tempSinkHelper = new ITOCControlEvents_SinkHelper();
        int tempInt = 0;
        // Advise runs before the delegate is stored; a callback arriving in between finds the
        // field null, and the sink ignores it.
        m_ConnectionPoint.Advise(tempSinkHelper, out tempInt);
        tempSinkHelper.m_dwCookie = tempInt;
        tempSinkHelper.m_OnMouseDownDelegate = value;
        m_aEventSinkHelpers.Add(tempSinkHelper);
    }
    }
    public void remove_OnMouseDown(ITOCControlEvents_OnMouseDownEventHandler value)
    {
    lock(this)
    {
        // A null list means no handler is registered, so removing any handler, even one never
        // added, returns quietly.
        if (m_aEventSinkHelpers != null)
        {
          // The count is read once; the loop returns right after RemoveAt, so it never reads past
          // a shifted index.
          int tempSinkCount = m_aEventSinkHelpers.Count;
          for (int i = 0; i < tempSinkCount; i++)
          {
            ITOCControlEvents_SinkHelper tempSinkHelper = (gardaLor.ITOCControlEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Sinks for the other seven events have this field null and are passed over.
            if (tempSinkHelper.m_OnMouseDownDelegate != null)
              if (tempSinkHelper.m_OnMouseDownDelegate.Equals(value))
              {
                // The list entry is removed before Unadvise, but the cookie is read from the local
                // sink, so it is still available.
                m_aEventSinkHelpers.RemoveAt(i);
                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                if (tempSinkCount == 1)
                {
                  // The list held only this sink, so nothing else is listening: the COM reference
                  // is released and both fields are nulled to mark the provider unconnected.
                  Marshal.ReleaseComObject(m_ConnectionPoint);
                  m_ConnectionPoint = null;
                  m_aEventSinkHelpers = null;
                }
                return;
              }
          }
        }
    }
    }
    public void add_OnMouseUp(ITOCControlEvents_OnMouseUpEventHandler value)
    {
    lock(this)
    {
        if (m_ConnectionPoint == null)
          Init();
        // Adding one object's handlers for both mouse down and mouse up makes two sinks and two
        // Advise calls on the same connection point.
        ITOCControlEvents_SinkHelper tempSinkHelper = new ITOCControlEvents_SinkHelper();
        int tempInt = 0;
        m_ConnectionPoint.Advise(tempSinkHelper, out tempInt);
        tempSinkHelper.m_dwCookie = tempInt;
        tempSinkHelper.m_OnMouseUpDelegate = value;
        m_aEventSinkHelpers.Add(tempSinkHelper);
    }
    }
    public void remove_OnMouseUp(ITOCControlEvents_OnMouseUpEventHandler value)
    {
    lock(this)
    {
        if (m_aEventSinkHelpers != null)
        {
          int tempSinkCount = m_aEventSinkHelpers.Count;
          for (int i = 0; i < tempSinkCount; i++)
          {
            ITOCControlEvents_SinkHelper tempSinkHelper = (gardaLor.ITOCControlEvents_SinkHelper)m_aEventSinkHelpers[i];
            // Delegate Equals compares target and method, so a new delegate made from the same
            // method on the same object matches the stored one.
            if (tempSinkHelper.m_OnMouseUpDelegate != null)
              if (tempSinkHelper.m_OnMouseUpDelegate.Equals(value))
              {
                m_aEventSinkHelpers.RemoveAt(i);
                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                // Example: with sinks for OnMouseDown and OnMouseUp, removing OnMouseUp sees a
                // count of 2 and keeps the connection; removing OnMouseDown afterwards sees 1 and
                // releases it.
                if (tempSinkCount == 1)
                {
                  Marshal.ReleaseComObject(m_ConnectionPoint);
                  m_ConnectionPoint = null;
                  m_aEventSinkHelpers = null;
                }
                return;
              }
          }
        }
    }
    }
    public void add_OnMouseMove(ITOCControlEvents_OnMouseMoveEventHandler value)
    {
    lock(this)
    {
        if (m_ConnectionPoint == null)
          Init();
        ITOCControlEvents_SinkHelper tempSinkHelper = new ITOCControlEvents_SinkHelper();
        int tempInt = 0;
        // Each advised sink receives every callback from the connection point, and only the sink
        // holding the matching delegate passes it on.
        m_ConnectionPoint.Advise(tempSinkHelper, out tempInt);
        tempSinkHelper.m_dwCookie = tempInt;
        tempSinkHelper.m_OnMouseMoveDelegate = value;
        m_aEventSinkHelpers.Add(tempSinkHelper);
    }
    }
    public void remove_OnMouseMove(ITOCControlEvents_OnMouseMoveEventHandler value)
    {
    lock(this)
    {
        if (m_aEventSinkHelpers != null)
        {
          int tempSinkCount = m_aEventSinkHelpers.Count;
          for (int i = 0; i < tempSinkCount; i++)
          {
            ITOCControlEvents_SinkHelper tempSinkHelper = (gardaLor.ITOCControlEvents_SinkHelper)m_aEventSinkHelpers[i];
            // If the same handler was added twice, one call removes only the first of its two
            // sinks; a second remove is needed.
            if (tempSinkHelper.m_OnMouseMoveDelegate != null)
              if (tempSinkHelper.m_OnMouseMoveDelegate.Equals(value))
              {
                m_aEventSinkHelpers.RemoveAt(i);
                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                if (tempSinkCount == 1)
                {
                  Marshal.ReleaseComObject(m_ConnectionPoint);
                  m_ConnectionPoint = null;
                  m_aEventSinkHelpers = null;
                }
                return;
              }
          }
        }
    }
    }
    public void add_OnDoubleClick(ITOCControlEvents_OnDoubleClickEventHandler value)
    {
    lock(this)
    {
        // This is the same null test as in the other add methods, so whichever event is added
        // first triggers Init.
        if (m_ConnectionPoint == null)
          Init();
        ITOCControlEvents_SinkHelper tempSinkHelper = new ITOCControlEvents_SinkHelper();
        int tempInt = 0;
        m_ConnectionPoint.Advise(tempSinkHelper, out tempInt);
        tempSinkHelper.m_dwCookie = tempInt;
        tempSinkHelper.m_OnDoubleClickDelegate = value;
        m_aEventSinkHelpers.Add(tempSinkHelper);
    }
    }
    public void remove_OnDoubleClick(ITOCControlEvents_OnDoubleClickEventHandler value)
    {
    lock(this)
    {
        if (m_aEventSinkHelpers != null)
        {
          int tempSinkCount = m_aEventSinkHelpers.Count;
          for (int i = 0; i < tempSinkCount; i++)
          {
            ITOCControlEvents_SinkHelper tempSinkHelper = (gardaLor.ITOCControlEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tempSinkHelper.m_OnDoubleClickDelegate != null)
              if (tempSinkHelper.m_OnDoubleClickDelegate.Equals(value))
              {
                m_aEventSinkHelpers.RemoveAt(i);
                // Unadvise uses the stored cookie to stop callbacks to this sink only; other sinks
                // stay advised.
                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                if (tempSinkCount == 1)
                {
                  Marshal.ReleaseComObject(m_ConnectionPoint);
                  m_ConnectionPoint = null;
                  m_aEventSinkHelpers = null;
                }
                return;
              }
          }
        }
    }
    }
    public void add_OnKeyDown(ITOCControlEvents_OnKeyDownEventHandler value)
    {
    lock(this)
    {
        if (m_ConnectionPoint == null)
          Init();
        ITOCControlEvents_SinkHelper tempSinkHelper = new ITOCControlEvents_SinkHelper();
        int tempInt = 0;
        m_ConnectionPoint.Advise(tempSinkHelper, out tempInt);
        tempSinkHelper.m_dwCookie = tempInt;
        tempSinkHelper.m_OnKeyDownDelegate = value;
        // The sink is put in the list only after Advise returns its cookie, so every listed sink
        // has a cookie to unadvise.
        m_aEventSinkHelpers.Add(tempSinkHelper);
    }
    }
    public void remove_OnKeyDown(ITOCControlEvents_OnKeyDownEventHandler value)
    {
    lock(this)
    {
        if (m_aEventSinkHelpers != null)
        {
          int tempSinkCount = m_aEventSinkHelpers.Count;
          for (int i = 0; i < tempSinkCount; i++)
          {
            ITOCControlEvents_SinkHelper tempSinkHelper = (gardaLor.ITOCControlEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tempSinkHelper.m_OnKeyDownDelegate != null)
              if (tempSinkHelper.m_OnKeyDownDelegate.Equals(value))
              {
                m_aEventSinkHelpers.RemoveAt(i);
                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                // The test counts sinks of all events together, so the connection stays while a
                // handler for any of the eight remains.
                if (tempSinkCount == 1)
                {
                  Marshal.ReleaseComObject(m_ConnectionPoint);
                  m_ConnectionPoint = null;
                  m_aEventSinkHelpers = null;
                }
                return;
              }
          }
        }
    }
    }
    public void add_OnKeyUp(ITOCControlEvents_OnKeyUpEventHandler value)
    {
    lock(this)
    {
        if (m_ConnectionPoint == null)
          Init();
        ITOCControlEvents_SinkHelper tempSinkHelper = new ITOCControlEvents_SinkHelper();
        int tempInt = 0;
        m_ConnectionPoint.Advise(tempSinkHelper, out tempInt);
        tempSinkHelper.m_dwCookie = tempInt;
        tempSinkHelper.m_OnKeyUpDelegate = value;
        // Order in the list follows the order of add calls across all events, and remove scans it
        // from the start.
        m_aEventSinkHelpers.Add(tempSinkHelper);
    }
    }
    public void remove_OnKeyUp(ITOCControlEvents_OnKeyUpEventHandler value)
    {
    lock(this)
    {
        if (m_aEventSinkHelpers != null)
        {
          int tempSinkCount = m_aEventSinkHelpers.Count;
          for (int i = 0; i < tempSinkCount; i++)
          {
            ITOCControlEvents_SinkHelper tempSinkHelper = (gardaLor.ITOCControlEvents_SinkHelper)m_aEventSinkHelpers[i];
            // The null check keeps Equals from being called on a missing delegate; a null value
            // passed in never matches a stored one.
            if (tempSinkHelper.m_OnKeyUpDelegate != null)
              if (tempSinkHelper.m_OnKeyUpDelegate.Equals(value))
              {
                m_aEventSinkHelpers.RemoveAt(i);
                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                if (tempSinkCount == 1)
                {
                  Marshal.ReleaseComObject(m_ConnectionPoint);
                  m_ConnectionPoint = null;
                  m_aEventSinkHelpers = null;
                }
                return;
              }
          }
        }
    }
    }
    public void add_OnBeginLabelEdit(ITOCControlEvents_OnBeginLabelEditEventHandler value)
    {
    lock(this)
    {
        if (m_ConnectionPoint == null)
          Init();
        ITOCControlEvents_SinkHelper tempSinkHelper = new ITOCControlEvents_SinkHelper();
        int tempInt = 0;
        m_ConnectionPoint.Advise(tempSinkHelper, out tempInt);
        tempSinkHelper.m_dwCookie = tempInt;
        // The handler later receives cancel by reference from the sink, so it can change the value
        // the COM caller sees.
        tempSinkHelper.m_OnBeginLabelEditDelegate = value;
        m_aEventSinkHelpers.Add(tempSinkHelper);
    }
    }
    public void remove_OnBeginLabelEdit(ITOCControlEvents_OnBeginLabelEditEventHandler value)
    {
    lock(this)
    {
        if (m_aEventSinkHelpers != null)
        {
          int tempSinkCount = m_aEventSinkHelpers.Count;
          for (int i = 0; i < tempSinkCount; i++)
          {
            ITOCControlEvents_SinkHelper tempSinkHelper = (gardaLor.ITOCControlEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tempSinkHelper.m_OnBeginLabelEditDelegate != null)
              if (tempSinkHelper.m_OnBeginLabelEditDelegate.Equals(value))
              {
                m_aEventSinkHelpers.RemoveAt(i);
                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                if (tempSinkCount == 1)
                {
                  Marshal.ReleaseComObject(m_ConnectionPoint);
                  m_ConnectionPoint = null;
                  m_aEventSinkHelpers = null;
                }
                return;
              }
          }
        }
    }
    }
    public void add_OnEndLabelEdit(ITOCControlEvents_OnEndLabelEditEventHandler value)
    {
    lock(this)
    {
        if (m_ConnectionPoint == null)
          Init();
        ITOCControlEvents_SinkHelper tempSinkHelper = new ITOCControlEvents_SinkHelper();
        int tempInt = 0;
        m_ConnectionPoint.Advise(tempSinkHelper, out tempInt);
        tempSinkHelper.m_dwCookie = tempInt;
        // Like every add, this leaves the new sink's other seven delegates null.
        tempSinkHelper.m_OnEndLabelEditDelegate = value;
        m_aEventSinkHelpers.Add(tempSinkHelper);
    }
    }
    public void remove_OnEndLabelEdit(ITOCControlEvents_OnEndLabelEditEventHandler value)
    {
    lock(this)
    {
        if (m_aEventSinkHelpers != null)
        {
          int tempSinkCount = m_aEventSinkHelpers.Count;
          for (int i = 0; i < tempSinkCount; i++)
          {
            ITOCControlEvents_SinkHelper tempSinkHelper = (gardaLor.ITOCControlEvents_SinkHelper)m_aEventSinkHelpers[i];
            if (tempSinkHelper.m_OnEndLabelEditDelegate != null)
              if (tempSinkHelper.m_OnEndLabelEditDelegate.Equals(value))
              {
                m_aEventSinkHelpers.RemoveAt(i);
                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                // The same release rule as the other removes applies: only when this sink was the
                // last of any event.
                if (tempSinkCount == 1)
                {
                  Marshal.ReleaseComObject(m_ConnectionPoint);
                  m_ConnectionPoint = null;
                  m_aEventSinkHelpers = null;
                }
                return;
              }
          }
        }
    }
    }

    public ITOCControlEvents_EventProvider(Object connectionPointContainerObject)
    {
      // Only the cast runs here; an object that does not expose IConnectionPointContainer fails at
      // once with InvalidCastException, before any handler is added.
      m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainerObject;
      }

    /// <summary>
    /// Runs Finalize and then suppresses the garbage collector's finalization, so the same cleanup
    /// does not run a second time.
    /// </summary>
    public void Dispose()
    {
      Finalize();
      GC.SuppressFinalize(this);
    }
  }

}
