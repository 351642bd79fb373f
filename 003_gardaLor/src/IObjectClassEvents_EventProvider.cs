using System;
using System.Runtime.InteropServices;
namespace gardaLor
{
  /// <summary>
  /// Event provider for IObjectClassEvents: each add_ call advises one new sink helper on the COM
  /// connection point and keeps it in a list, so one handler equals one advise cookie.
  /// </summary>
  sealed internal class IObjectClassEvents_EventProvider :  IObjectClassEvents_Event, IDisposable
  {
    System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer; // Reference to the connectionpoint container
    System.Collections.ArrayList m_aEventSinkHelpers; // Reference to an array of event-sinkers
    System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint; // Reference to the Connectionpoint
    /// <summary>
    /// Runs lazily on the first subscription, and again after the last one is removed, because
    /// removal releases the connection point and nulls both fields.
    /// </summary>
    private void Init()
    {
      System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
      Guid GuidIObjectClassEvents = new Guid("E53AFB0E-E6D4-11D2-9F29-00C04F6BC979");
      // Get a Reference to the connectionpoint that is managed by the connectionpoint container for the IObjectClassEvents interface
      m_ConnectionPointContainer.FindConnectionPoint(ref GuidIObjectClassEvents, out connectionPoint);
      m_ConnectionPoint = connectionPoint;
      // Create an array for eventsinkers
      m_aEventSinkHelpers = new System.Collections.ArrayList();
    }
    #region IObjectClassEvents_Event Members
    // Subscribe and Unsubscribe methods
    public void add_OnCreate(IObjectClassEvents_OnCreateEventHandler handler)
    {
      // All add and remove calls lock on this instance, so the list and the connection point are
      // never changed by two threads at once.
      System.Threading.Monitor.Enter(this);
      try
      {
        // Create the connectionpoint if not yet present
        if (m_ConnectionPoint == null) Init();

        // Advise the sink helper; a cookie will be returned
        IObjectClassEvents_SinkHelper esh = new IObjectClassEvents_SinkHelper();
        int cookie = 0;
        // Advise must succeed before the sink is stored; if it throws, nothing is added and the
        // lock is still released in finally.
        this.m_ConnectionPoint.Advise(esh, out cookie);
        esh.m_dwCookie = cookie;
        esh.m_OnCreateDelegate = handler;
        m_aEventSinkHelpers.Add(esh);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    public void remove_OnCreate(IObjectClassEvents_OnCreateEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Null here means either no handler was ever added or the last one was removed; removing
        // then does nothing.
        if (m_aEventSinkHelpers == null) return;

        // Find Eventsinker in the collection
        int fcount = m_aEventSinkHelpers.Count;
        // Only the first sink whose delegate equals the handler is removed, so a handler added
        // twice needs two removes.
        for (int i = 0; i < fcount; i++)
        {
          IObjectClassEvents_SinkHelper esh = (IObjectClassEvents_SinkHelper)m_aEventSinkHelpers[i];

          // Check if this entry has an eventhandler
          if (esh.m_OnCreateDelegate != null && esh.m_OnCreateDelegate.Equals(handler))
          {
            // Remove entry in collection
            m_aEventSinkHelpers.RemoveAt(i);

            // UnAdvise and release the COMobject
            m_ConnectionPoint.Unadvise(esh.m_dwCookie);
            // fcount is the count before RemoveAt, so 1 means the list is now empty; the
            // connection point is released and both fields reset so the next add calls Init again.
            if (fcount == 1)
            {
              System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
              m_ConnectionPoint = null;
              m_aEventSinkHelpers = null;
            }
            // Leaving at once matters: after RemoveAt the indices shift and fcount is stale, so
            // continuing could read past the end.
            break;
          }
        }//end for
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }

    public void add_OnDelete(IObjectClassEvents_OnDeleteEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Create the connectionpoint if not yet present
        if (m_ConnectionPoint == null) Init();

        // Advise the sink helper; a cookie will be returned
        IObjectClassEvents_SinkHelper esh = new IObjectClassEvents_SinkHelper();
        int cookie = 0;
        this.m_ConnectionPoint.Advise(esh, out cookie);
        esh.m_dwCookie = cookie;
        esh.m_OnDeleteDelegate = handler;
        m_aEventSinkHelpers.Add(esh);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    public void remove_OnDelete(IObjectClassEvents_OnDeleteEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers == null) return;

        // Find Eventsinker in the collection
        int fcount = m_aEventSinkHelpers.Count;
        for (int i = 0; i < fcount; i++)
        {
          IObjectClassEvents_SinkHelper esh = (IObjectClassEvents_SinkHelper)m_aEventSinkHelpers[i];

          // Check if this entry has an eventhandler
          if (esh.m_OnDeleteDelegate != null && esh.m_OnDeleteDelegate.Equals(handler))
          {
            // Remove entry in collection
            m_aEventSinkHelpers.RemoveAt(i);

            // UnAdvise and release the COMobject
            m_ConnectionPoint.Unadvise(esh.m_dwCookie);
            // Same rule as for OnCreate: a count of 1 before removal means this was the last sink
            // of any kind.
            if (fcount == 1)
            {
              System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
              m_ConnectionPoint = null;
              m_aEventSinkHelpers = null;
            }
            break;
          }
        }//end for
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }

    public void add_OnChange(IObjectClassEvents_OnChangeEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Create the connectionpoint if not yet present
        if (m_ConnectionPoint == null) Init();

        // Advise the sink helper; a cookie will be returned
        IObjectClassEvents_SinkHelper esh = new IObjectClassEvents_SinkHelper();
        int cookie = 0;
        this.m_ConnectionPoint.Advise(esh, out cookie);
        esh.m_dwCookie = cookie;
        esh.m_OnChangeDelegate = handler;
        m_aEventSinkHelpers.Add(esh);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    public void remove_OnChange(IObjectClassEvents_OnChangeEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers == null) return;

        // Find Eventsinker in the collection
        int fcount = m_aEventSinkHelpers.Count;
        for (int i = 0; i < fcount; i++)
        {
          IObjectClassEvents_SinkHelper esh = (IObjectClassEvents_SinkHelper)m_aEventSinkHelpers[i];

          // Check if this entry has an eventhandler
          if (esh.m_OnChangeDelegate != null && esh.m_OnChangeDelegate.Equals(handler))
          {
            // Remove entry in collection
            m_aEventSinkHelpers.RemoveAt(i);

            // UnAdvise and release the COMobject
            m_ConnectionPoint.Unadvise(esh.m_dwCookie);
            // Same rule as for OnCreate: a count of 1 before removal means this was the last sink
            // of any kind.
            if (fcount == 1)
            {
              System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
              m_ConnectionPoint = null;
              m_aEventSinkHelpers = null;
            }
            break;
          }
        }//end for
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }
    #endregion

    #region ComponentEvents Members
    //Constructor
    public IObjectClassEvents_EventProvider(object connectionPointContainer)
    {
      // The cast throws if the source object is not a connection point container; the connection
      // point itself is only looked up on the first add.
      m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
    }
    #endregion
    //IDispose
    public void Dispose()
    {
      EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IObjectClassEvents_SinkHelper)sinkHelper).m_dwCookie);
      GC.SuppressFinalize(this);
    }
  }
}
