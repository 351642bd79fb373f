/*
 * Connects .NET handlers for three events, FireTitle, FireMessage and FireContinue, to a COM
 * connection point. The constructor only keeps the connection point container. The first add calls
 * Init to find the connection point and start one sink list shared by all three events. Each add
 * advises a new sink and stores its cookie, and each remove unadvises the first sink holding an
 * equal delegate. When that sink was the last one, the connection point is released so a later add
 * starts over. All add and remove calls lock on the instance.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace gardaLor
{
  internal sealed partial class IRasterStatus2_EventProvider: IRasterStatus2_Event, IDisposable
  {
    /// <summary>
    /// Kept for the life of the object so Init can look the connection point up again after the
    /// last handler is removed.
    /// </summary>
    private IConnectionPointContainer m_ConnectionPointContainer;
    /// <summary>
    /// Holds one sink helper per added handler across all three events; it is null before the first
    /// add and after the last remove.
    /// </summary>
    private ArrayList m_aEventSinkHelpers;
    /// <summary>
    /// Null means not connected; add methods test this field and remove methods test the list, and
    /// the two are set and cleared together.
    /// </summary>
    private IConnectionPoint m_ConnectionPoint;

    /// <summary>
    /// Finds the connection point whose interface ID is built from the byte array and starts an
    /// empty sink list; it runs under an add method's lock whenever no connection point is held.
    /// </summary>
    private void Init()
    {
        IConnectionPoint tempConnectionPoint = null;
        Guid tempGUID = new Guid(new byte[] { 221, 188, 180, 179, 153, 185, 190, 77, 143, 236, 123, 206, 220, 230, 218, 243 });
        m_ConnectionPointContainer.FindConnectionPoint(ref tempGUID, out tempConnectionPoint);
        m_ConnectionPoint = tempConnectionPoint;
        m_aEventSinkHelpers = new ArrayList();
    }

    public void add_FireTitle(IRasterStatus2_FireTitleEventHandler value)
    {
    lock(this)
    {
        if (m_ConnectionPoint == null)
          Init();
        // Each handler gets a fresh sink with its own cookie, so it can be unadvised on its own;
        // adding the same delegate twice gives two sinks, and it must be removed twice.
        IRasterStatus2_SinkHelper tempSinkHelper = new IRasterStatus2_SinkHelper();
        int tempInt = 0;
        m_ConnectionPoint.Advise(tempSinkHelper, out tempInt);
        // The cookie from Advise is the only key Unadvise accepts, so it is stored on the sink for
        // the matching remove.
        tempSinkHelper.m_dwCookie = tempInt;
        tempSinkHelper.m_FireTitleDelegate = value;
        m_aEventSinkHelpers.Add(tempSinkHelper);
    }
    }
    public void remove_FireTitle(IRasterStatus2_FireTitleEventHandler value)
    {
    lock(this)
    {
        if (m_aEventSinkHelpers != null)
        {
          // The count is read before removal; RemoveAt is followed by return, so the loop never
          // reads a shifted index.
          int tempSinkCount = m_aEventSinkHelpers.Count;
          for (int i = 0; i < tempSinkCount; i++)
          {
            IRasterStatus2_SinkHelper tempSinkHelper = (gardaLor.IRasterStatus2_SinkHelper)m_aEventSinkHelpers[i];
            // Sinks added for the other two events have this delegate null and are skipped; a
            // delegate that was never added finds no match, and the call does nothing.
            if (tempSinkHelper.m_FireTitleDelegate != null)
              if (tempSinkHelper.m_FireTitleDelegate.Equals(value))
              {
                m_aEventSinkHelpers.RemoveAt(i);
                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                // A count of 1 means the list is now empty. Example: with sinks for FireTitle and
                // FireMessage, removing FireTitle sees a count of 2 and keeps the connection;
                // removing FireMessage then sees 1, releases it and nulls both fields.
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
    public void add_FireMessage(IRasterStatus2_FireMessageEventHandler value)
    {
    lock(this)
    {
        if (m_ConnectionPoint == null)
          Init();
        IRasterStatus2_SinkHelper tempSinkHelper = new IRasterStatus2_SinkHelper();
        int tempInt = 0;
        m_ConnectionPoint.Advise(tempSinkHelper, out tempInt);
        tempSinkHelper.m_dwCookie = tempInt;
        tempSinkHelper.m_FireMessageDelegate = value;
        m_aEventSinkHelpers.Add(tempSinkHelper);
    }
    }
    public void remove_FireMessage(IRasterStatus2_FireMessageEventHandler value)
    {
    lock(this)
    {
        if (m_aEventSinkHelpers != null)
        {
          int tempSinkCount = m_aEventSinkHelpers.Count;
          for (int i = 0; i < tempSinkCount; i++)
          {
            IRasterStatus2_SinkHelper tempSinkHelper = (gardaLor.IRasterStatus2_SinkHelper)m_aEventSinkHelpers[i];
            if (tempSinkHelper.m_FireMessageDelegate != null)
              if (tempSinkHelper.m_FireMessageDelegate.Equals(value))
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
    public void add_FireContinue(IRasterStatus2_FireContinueEventHandler value)
    {
    lock(this)
    {
        if (m_ConnectionPoint == null)
          Init();
        IRasterStatus2_SinkHelper tempSinkHelper = new IRasterStatus2_SinkHelper();
        int tempInt = 0;
        m_ConnectionPoint.Advise(tempSinkHelper, out tempInt);
        tempSinkHelper.m_dwCookie = tempInt;
        tempSinkHelper.m_FireContinueDelegate = value;
        m_aEventSinkHelpers.Add(tempSinkHelper);
    }
    }
    public void remove_FireContinue(IRasterStatus2_FireContinueEventHandler value)
    {
    lock(this)
    {
        if (m_aEventSinkHelpers != null)
        {
          int tempSinkCount = m_aEventSinkHelpers.Count;
          for (int i = 0; i < tempSinkCount; i++)
          {
            IRasterStatus2_SinkHelper tempSinkHelper = (gardaLor.IRasterStatus2_SinkHelper)m_aEventSinkHelpers[i];
            if (tempSinkHelper.m_FireContinueDelegate != null)
              if (tempSinkHelper.m_FireContinueDelegate.Equals(value))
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

    public IRasterStatus2_EventProvider(Object connectionPointContainerObject)
    {
      m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainerObject;
      }

    /// <summary>
    /// Runs Finalize and then tells the garbage collector not to finalize this object again, so
    /// that cleanup is not repeated.
    /// </summary>
    public void Dispose()
    {
      Finalize();
      GC.SuppressFinalize(this);
    }
  }

}
