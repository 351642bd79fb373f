/*
 * Bridges the COM raster status events to .NET handlers by advising one sink helper per added
 * handler on a connection point found through the container given to the constructor. Each add
 * method lazily runs Init, advises a new helper, stores the cookie and handler on it, and keeps it
 * in a list. Each remove method unadvises the first helper holding an equal delegate, and after
 * the last one also releases the connection point. The list and connection point are shared state,
 * guarded by a lock on this instance, and both are null before the first add and after the last
 * remove.
 */
namespace gardaLor
{
  internal sealed partial class IRasterStatus_EventProvider : gardaLor.IRasterStatus_Event, System.IDisposable
  {
    /// <summary>
    /// Set only in the constructor; Init needs it to look up the connection point.
    /// </summary>
    private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
    /// <summary>
    /// Holds one sink helper per added handler, in add order; null whenever no connection is
    /// active.
    /// </summary>
    private System.Collections.ArrayList m_aEventSinkHelpers;
    private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

    private void Init()
    {
      {
        System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = default(System.Runtime.InteropServices.ComTypes.IConnectionPoint);
        // Interface id of the outgoing event interface, built from the fixed byte array;
        // FindConnectionPoint uses it to pick the matching connection point.
        System.Guid tmpGUID = new System.Guid(new byte[] { (byte)128, (byte)203, (byte)88, (byte)108, (byte)52, (byte)88, (byte)212, (byte)17, (byte)141, (byte)155, (byte)0, (byte)192, (byte)79, (byte)91, (byte)135, (byte)178 });
        m_ConnectionPointContainer.FindConnectionPoint(ref tmpGUID, out pConnectionPoint);
        m_ConnectionPoint = pConnectionPoint;
        // A fresh list is created along with the connection point, so the two become non-null
        // together.
        m_aEventSinkHelpers = new System.Collections.ArrayList();
      }
    }

    public void add_FireStart(IRasterStatus_FireStartEventHandler handler)
    {
      // Locking on this makes add and remove calls on the same provider run one at a time, so the
      // list and connection point stay in step.
      System.Threading.Monitor.Enter(this);
      try
      {
        // Init runs on the first add, and again after the last handler was removed, because that
        // removal nulls the connection point.
        if (m_ConnectionPoint == null) Init();
        gardaLor.IRasterStatus_SinkHelper pSinkHelper = new gardaLor.IRasterStatus_SinkHelper();
        int pCookie = 0;
        // Each handler gets its own sink. The source calls every advised sink for every event, but
        // a sink forwards only the event whose delegate field is set, here FireStart.
        m_ConnectionPoint.Advise(pSinkHelper, out pCookie);
        pSinkHelper.m_dwCookie = pCookie;
        pSinkHelper.m_FireStartDelegate = handler;
        m_aEventSinkHelpers.Add(pSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }

    public void remove_FireStart(IRasterStatus_FireStartEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers != null)
        {
          // The count taken before removal decides the cleanup. With count 2, removing a match
          // leaves one helper and keeps the connection. With count 1 the list becomes empty, so
          // the connection point is released and both fields are nulled.
          int count = m_aEventSinkHelpers.Count;
          {
            int _loopTo = count - 1;
            for (int i = 0; i <= _loopTo; i++)
            {
              gardaLor.IRasterStatus_SinkHelper pSinkHelper = (gardaLor.IRasterStatus_SinkHelper)m_aEventSinkHelpers[i];
              // Delegate equality matches the same method on the same target. Only the first
              // matching helper is removed, so a handler added twice needs two removals; if
              // nothing matches, nothing changes.
              if (pSinkHelper.m_FireStartDelegate != null && pSinkHelper.m_FireStartDelegate.Equals(handler) == true)
              {
                m_aEventSinkHelpers.RemoveAt(i);
                // Unadvise takes the cookie from Advise, so the source stops calling this helper.
                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                if (count > 1)
                {
                  break;
                }
                else
                {
                  System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                  m_ConnectionPoint = null;
                  m_aEventSinkHelpers = null;
                  break;
                }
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

    public void add_FireStep(IRasterStatus_FireStepEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same steps as add_FireStart, but the new helper carries only the FireStep delegate.
        if (m_ConnectionPoint == null) Init();
        gardaLor.IRasterStatus_SinkHelper pSinkHelper = new gardaLor.IRasterStatus_SinkHelper();
        int pCookie = 0;
        m_ConnectionPoint.Advise(pSinkHelper, out pCookie);
        pSinkHelper.m_dwCookie = pCookie;
        pSinkHelper.m_FireStepDelegate = handler;
        m_aEventSinkHelpers.Add(pSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }

    public void remove_FireStep(IRasterStatus_FireStepEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers != null)
        {
          // Same search and cleanup as remove_FireStart, matching on the FireStep delegate.
          int count = m_aEventSinkHelpers.Count;
          {
            int _loopTo = count - 1;
            for (int i = 0; i <= _loopTo; i++)
            {
              gardaLor.IRasterStatus_SinkHelper pSinkHelper = (gardaLor.IRasterStatus_SinkHelper)m_aEventSinkHelpers[i];
              if (pSinkHelper.m_FireStepDelegate != null && pSinkHelper.m_FireStepDelegate.Equals(handler) == true)
              {
                m_aEventSinkHelpers.RemoveAt(i);
                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                if (count > 1)
                {
                  break;
                }
                else
                {
                  System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                  m_ConnectionPoint = null;
                  m_aEventSinkHelpers = null;
                  break;
                }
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

    public void add_FireStop(IRasterStatus_FireStopEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same steps as add_FireStart, but the new helper carries only the FireStop delegate.
        if (m_ConnectionPoint == null) Init();
        gardaLor.IRasterStatus_SinkHelper pSinkHelper = new gardaLor.IRasterStatus_SinkHelper();
        int pCookie = 0;
        m_ConnectionPoint.Advise(pSinkHelper, out pCookie);
        pSinkHelper.m_dwCookie = pCookie;
        pSinkHelper.m_FireStopDelegate = handler;
        m_aEventSinkHelpers.Add(pSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }

    public void remove_FireStop(IRasterStatus_FireStopEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers != null)
        {
          // Same search and cleanup as remove_FireStart, matching on the FireStop delegate.
          int count = m_aEventSinkHelpers.Count;
          {
            int _loopTo = count - 1;
            for (int i = 0; i <= _loopTo; i++)
            {
              gardaLor.IRasterStatus_SinkHelper pSinkHelper = (gardaLor.IRasterStatus_SinkHelper)m_aEventSinkHelpers[i];
              if (pSinkHelper.m_FireStopDelegate != null && pSinkHelper.m_FireStopDelegate.Equals(handler) == true)
              {
                m_aEventSinkHelpers.RemoveAt(i);
                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                if (count > 1)
                {
                  break;
                }
                else
                {
                  System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                  m_ConnectionPoint = null;
                  m_aEventSinkHelpers = null;
                  break;
                }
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

    public IRasterStatus_EventProvider(object pConnectionPointContainerRef)
    {
      // The cast runs at construction, so an object without IConnectionPointContainer fails here,
      // before any handler is added.
      m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pConnectionPointContainerRef;
    }

    public void Dispose()
    {
      // Calls the class's Finalize method, then SuppressFinalize tells the runtime not to run this
      // object's finalizer.
      Finalize();
      System.GC.SuppressFinalize(this);
    }
  }
}
