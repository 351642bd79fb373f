/*
 * Connects workspace edit events from COM to .NET handlers through two cooperating types. The sink
 * helper implements the event interface and forwards each call to its matching delegate field when
 * that field is set. The event provider creates one helper per added handler and advises it on the
 * connection point found through the container given to its constructor. It keeps the helpers in a
 * list so each remove method can find a helper by delegate and unadvise it with its stored cookie.
 * The list and connection point are created together on the first add and released together when
 * the last helper is removed, and every add and remove runs under a lock on the provider.
 */
namespace gardaLor
{
  using System.Runtime.InteropServices;
  /// <summary>
  /// FHidden keeps this sink out of type library browsers. With no class interface generated, COM
  /// reaches the object only through IWorkspaceEditEvents.
  /// </summary>
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  [ClassInterface(ClassInterfaceType.None)]
  public sealed class IWorkspaceEditEvents_SinkHelper : ESRI.ArcGIS.Geodatabase.IWorkspaceEditEvents
  {
    public IWorkspaceEditEvents_OnStartEditingEventHandler m_OnStartEditingDelegate;
    public IWorkspaceEditEvents_OnStopEditingEventHandler m_OnStopEditingDelegate;
    public IWorkspaceEditEvents_OnStartEditOperationEventHandler m_OnStartEditOperationDelegate;
    public IWorkspaceEditEvents_OnAbortEditOperationEventHandler m_OnAbortEditOperationDelegate;
    public IWorkspaceEditEvents_OnStopEditOperationEventHandler m_OnStopEditOperationDelegate;
    public IWorkspaceEditEvents_OnUndoEditOperationEventHandler m_OnUndoEditOperationDelegate;
    public IWorkspaceEditEvents_OnRedoEditOperationEventHandler m_OnRedoEditOperationDelegate;
    /// <summary>
    /// Cookie from Advise, which the provider uses to unadvise this sink; zero until registered.
    /// </summary>
    public int m_dwCookie;

    /// <summary>
    /// OriginalEditState is passed on unchanged. As in every method here, the call is dropped when
    /// no delegate is set, which is the normal case for helpers made for another event.
    /// </summary>
    public void OnStartEditing(bool OriginalEditState)
    {
      if ((this.m_OnStartEditingDelegate != null))
        this.m_OnStartEditingDelegate(OriginalEditState);
    }

    public void OnStopEditing(bool Save)
    {
      if ((this.m_OnStopEditingDelegate != null))
        this.m_OnStopEditingDelegate(Save);
    }

    /// <summary>
    /// The edit operation callbacks take no arguments, so handlers learn only that the step
    /// happened.
    /// </summary>
    public void OnStartEditOperation()
    {
      if ((this.m_OnStartEditOperationDelegate != null))
        this.m_OnStartEditOperationDelegate();
    }

    public void OnAbortEditOperation()
    {
      if ((this.m_OnAbortEditOperationDelegate != null))
        this.m_OnAbortEditOperationDelegate();
    }

    public void OnStopEditOperation()
    {
      if ((this.m_OnStopEditOperationDelegate != null))
        this.m_OnStopEditOperationDelegate();
    }

    public void OnUndoEditOperation()
    {
      if ((this.m_OnUndoEditOperationDelegate != null))
        this.m_OnUndoEditOperationDelegate();
    }

    public void OnRedoEditOperation()
    {
      if ((this.m_OnRedoEditOperationDelegate != null))
        this.m_OnRedoEditOperationDelegate();
    }

    /// <summary>
    /// Each helper starts with every delegate null and a zero cookie; the provider then sets
    /// exactly one delegate.
    /// </summary>
    internal IWorkspaceEditEvents_SinkHelper()
    {
      this.m_dwCookie = 0;
      this.m_OnStartEditingDelegate = null;
      this.m_OnStopEditingDelegate = null;
      this.m_OnStartEditOperationDelegate = null;
      this.m_OnAbortEditOperationDelegate = null;
      this.m_OnStopEditOperationDelegate = null;
      this.m_OnUndoEditOperationDelegate = null;
      this.m_OnRedoEditOperationDelegate = null;
    }
  }

  internal sealed partial class IWorkspaceEditEvents_EventProvider : gardaLor.IWorkspaceEditEvents_Event, System.IDisposable
  {
    /// <summary>
    /// Set only by the constructor and read by Init to look up the connection point.
    /// </summary>
    private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
    /// <summary>
    /// One sink helper per added handler across all seven events, in add order; null before the
    /// first add and after the last remove.
    /// </summary>
    private System.Collections.ArrayList m_aEventSinkHelpers;
    /// <summary>
    /// Shared by all seven events: one connection point carries every edit event, and which handler
    /// runs depends on which delegate field each helper has set.
    /// </summary>
    private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

    private void Init()
    {
      {
        System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = default(System.Runtime.InteropServices.ComTypes.IConnectionPoint);
        // Interface id of the workspace edit event interface, built from the fixed byte array and
        // passed by reference as FindConnectionPoint requires.
        System.Guid tmpGUID = new System.Guid(new byte[] { (byte)98, (byte)121, (byte)67, (byte)11, (byte)249, (byte)137, (byte)212, (byte)17, (byte)139, (byte)95, (byte)0, (byte)0, (byte)0, (byte)0, (byte)0, (byte)0 });
        m_ConnectionPointContainer.FindConnectionPoint(ref tmpGUID, out pConnectionPoint);
        // Assigned before the list is created, so add can use both right after Init returns.
        m_ConnectionPoint = pConnectionPoint;
        m_aEventSinkHelpers = new System.Collections.ArrayList();
      }
    }

    public void add_OnStartEditing(IWorkspaceEditEvents_OnStartEditingEventHandler handler)
    {
      // The lock on this serializes all add and remove calls on this provider, keeping the list
      // and connection point consistent with each other.
      System.Threading.Monitor.Enter(this);
      try
      {
        // A null connection point means nothing is connected, either because this is the first add
        // or because the last handler was removed.
        if (m_ConnectionPoint == null) Init();
        gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = new gardaLor.IWorkspaceEditEvents_SinkHelper();
        int pCookie = 0;
        // Advise registers the helper with the COM source and returns the cookie needed to
        // unregister it. The helper enters the list only if Advise returns without throwing.
        m_ConnectionPoint.Advise(pSinkHelper, out pCookie);
        pSinkHelper.m_dwCookie = pCookie;
        // Only this field is set, so this helper forwards OnStartEditing and ignores the other six
        // events, even though the source calls it for all of them.
        pSinkHelper.m_OnStartEditingDelegate = handler;
        m_aEventSinkHelpers.Add(pSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }

    public void remove_OnStartEditing(IWorkspaceEditEvents_OnStartEditingEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // A null list means no handler is registered, so the removal does nothing.
        if (m_aEventSinkHelpers != null)
        {
          // count is read once, before RemoveAt. For example, with three helpers and a match at
          // index 1, that helper is removed, two remain and the loop ends. With one helper, a
          // match empties the list and triggers the release branch.
          int count = m_aEventSinkHelpers.Count;
          {
            int _loopTo = count - 1;
            for (int i = 0; i <= _loopTo; i++)
            {
              gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = (gardaLor.IWorkspaceEditEvents_SinkHelper)m_aEventSinkHelpers[i];
              // Delegate equality compares method and target, so a different delegate instance for
              // the same method still matches. Only the first match is removed per call.
              if (pSinkHelper.m_OnStartEditingDelegate != null && pSinkHelper.m_OnStartEditingDelegate.Equals(handler) == true)
              {
                m_aEventSinkHelpers.RemoveAt(i);
                // The helper leaves the list first, then Unadvise with its cookie stops the source
                // from calling it.
                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                // When count is 1, the helper just removed was the last one. The connection
                // point's reference is released with ReleaseComObject and both fields are set to
                // null, so the next add goes through Init again.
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

    public void add_OnStopEditing(IWorkspaceEditEvents_OnStopEditingEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same as add_OnStartEditing, but the helper forwards only OnStopEditing.
        if (m_ConnectionPoint == null) Init();
        gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = new gardaLor.IWorkspaceEditEvents_SinkHelper();
        int pCookie = 0;
        m_ConnectionPoint.Advise(pSinkHelper, out pCookie);
        pSinkHelper.m_dwCookie = pCookie;
        pSinkHelper.m_OnStopEditingDelegate = handler;
        m_aEventSinkHelpers.Add(pSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }

    public void remove_OnStopEditing(IWorkspaceEditEvents_OnStopEditingEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same search and cleanup as remove_OnStartEditing, matching on the OnStopEditing
        // delegate.
        if (m_aEventSinkHelpers != null)
        {
          int count = m_aEventSinkHelpers.Count;
          {
            int _loopTo = count - 1;
            for (int i = 0; i <= _loopTo; i++)
            {
              gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = (gardaLor.IWorkspaceEditEvents_SinkHelper)m_aEventSinkHelpers[i];
              if (pSinkHelper.m_OnStopEditingDelegate != null && pSinkHelper.m_OnStopEditingDelegate.Equals(handler) == true)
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

    public void add_OnStartEditOperation(IWorkspaceEditEvents_OnStartEditOperationEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same as add_OnStartEditing, but the helper forwards only OnStartEditOperation.
        if (m_ConnectionPoint == null) Init();
        gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = new gardaLor.IWorkspaceEditEvents_SinkHelper();
        int pCookie = 0;
        m_ConnectionPoint.Advise(pSinkHelper, out pCookie);
        pSinkHelper.m_dwCookie = pCookie;
        pSinkHelper.m_OnStartEditOperationDelegate = handler;
        m_aEventSinkHelpers.Add(pSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }

    public void remove_OnStartEditOperation(IWorkspaceEditEvents_OnStartEditOperationEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same search and cleanup as remove_OnStartEditing, matching on the OnStartEditOperation
        // delegate.
        if (m_aEventSinkHelpers != null)
        {
          int count = m_aEventSinkHelpers.Count;
          {
            int _loopTo = count - 1;
            for (int i = 0; i <= _loopTo; i++)
            {
              gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = (gardaLor.IWorkspaceEditEvents_SinkHelper)m_aEventSinkHelpers[i];
              if (pSinkHelper.m_OnStartEditOperationDelegate != null && pSinkHelper.m_OnStartEditOperationDelegate.Equals(handler) == true)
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

    public void add_OnAbortEditOperation(IWorkspaceEditEvents_OnAbortEditOperationEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same as add_OnStartEditing, but the helper forwards only OnAbortEditOperation.
        if (m_ConnectionPoint == null) Init();
        gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = new gardaLor.IWorkspaceEditEvents_SinkHelper();
        int pCookie = 0;
        m_ConnectionPoint.Advise(pSinkHelper, out pCookie);
        pSinkHelper.m_dwCookie = pCookie;
        pSinkHelper.m_OnAbortEditOperationDelegate = handler;
        m_aEventSinkHelpers.Add(pSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }

    public void remove_OnAbortEditOperation(IWorkspaceEditEvents_OnAbortEditOperationEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same search and cleanup as remove_OnStartEditing, matching on the OnAbortEditOperation
        // delegate.
        if (m_aEventSinkHelpers != null)
        {
          int count = m_aEventSinkHelpers.Count;
          {
            int _loopTo = count - 1;
            for (int i = 0; i <= _loopTo; i++)
            {
              gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = (gardaLor.IWorkspaceEditEvents_SinkHelper)m_aEventSinkHelpers[i];
              if (pSinkHelper.m_OnAbortEditOperationDelegate != null && pSinkHelper.m_OnAbortEditOperationDelegate.Equals(handler) == true)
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

    public void add_OnStopEditOperation(IWorkspaceEditEvents_OnStopEditOperationEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same as add_OnStartEditing, but the helper forwards only OnStopEditOperation.
        if (m_ConnectionPoint == null) Init();
        gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = new gardaLor.IWorkspaceEditEvents_SinkHelper();
        int pCookie = 0;
        m_ConnectionPoint.Advise(pSinkHelper, out pCookie);
        pSinkHelper.m_dwCookie = pCookie;
        pSinkHelper.m_OnStopEditOperationDelegate = handler;
        m_aEventSinkHelpers.Add(pSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }

    public void remove_OnStopEditOperation(IWorkspaceEditEvents_OnStopEditOperationEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same search and cleanup as remove_OnStartEditing, matching on the OnStopEditOperation
        // delegate.
        if (m_aEventSinkHelpers != null)
        {
          int count = m_aEventSinkHelpers.Count;
          {
            int _loopTo = count - 1;
            for (int i = 0; i <= _loopTo; i++)
            {
              gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = (gardaLor.IWorkspaceEditEvents_SinkHelper)m_aEventSinkHelpers[i];
              if (pSinkHelper.m_OnStopEditOperationDelegate != null && pSinkHelper.m_OnStopEditOperationDelegate.Equals(handler) == true)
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

    public void add_OnUndoEditOperation(IWorkspaceEditEvents_OnUndoEditOperationEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same as add_OnStartEditing, but the helper forwards only OnUndoEditOperation.
        if (m_ConnectionPoint == null) Init();
        gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = new gardaLor.IWorkspaceEditEvents_SinkHelper();
        int pCookie = 0;
        m_ConnectionPoint.Advise(pSinkHelper, out pCookie);
        pSinkHelper.m_dwCookie = pCookie;
        pSinkHelper.m_OnUndoEditOperationDelegate = handler;
        m_aEventSinkHelpers.Add(pSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }

    public void remove_OnUndoEditOperation(IWorkspaceEditEvents_OnUndoEditOperationEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same search and cleanup as remove_OnStartEditing, matching on the OnUndoEditOperation
        // delegate.
        if (m_aEventSinkHelpers != null)
        {
          int count = m_aEventSinkHelpers.Count;
          {
            int _loopTo = count - 1;
            for (int i = 0; i <= _loopTo; i++)
            {
              gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = (gardaLor.IWorkspaceEditEvents_SinkHelper)m_aEventSinkHelpers[i];
              if (pSinkHelper.m_OnUndoEditOperationDelegate != null && pSinkHelper.m_OnUndoEditOperationDelegate.Equals(handler) == true)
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

    public void add_OnRedoEditOperation(IWorkspaceEditEvents_OnRedoEditOperationEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same as add_OnStartEditing, but the helper forwards only OnRedoEditOperation.
        if (m_ConnectionPoint == null) Init();
        gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = new gardaLor.IWorkspaceEditEvents_SinkHelper();
        int pCookie = 0;
        m_ConnectionPoint.Advise(pSinkHelper, out pCookie);
        pSinkHelper.m_dwCookie = pCookie;
        pSinkHelper.m_OnRedoEditOperationDelegate = handler;
        m_aEventSinkHelpers.Add(pSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }

    public void remove_OnRedoEditOperation(IWorkspaceEditEvents_OnRedoEditOperationEventHandler handler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Same search and cleanup as remove_OnStartEditing, matching on the OnRedoEditOperation
        // delegate.
        if (m_aEventSinkHelpers != null)
        {
          int count = m_aEventSinkHelpers.Count;
          {
            int _loopTo = count - 1;
            for (int i = 0; i <= _loopTo; i++)
            {
              gardaLor.IWorkspaceEditEvents_SinkHelper pSinkHelper = (gardaLor.IWorkspaceEditEvents_SinkHelper)m_aEventSinkHelpers[i];
              if (pSinkHelper.m_OnRedoEditOperationDelegate != null && pSinkHelper.m_OnRedoEditOperationDelegate.Equals(handler) == true)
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

    public IWorkspaceEditEvents_EventProvider(object pConnectionPointContainerRef)
    {
      // The cast happens here, so an object that does not support IConnectionPointContainer fails
      // at construction rather than on the first add.
      m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pConnectionPointContainerRef;
    }

    public void Dispose()
    {
      // Calls the class's Finalize method, then SuppressFinalize stops the runtime from running
      // this object's finalizer later.
      Finalize();
      System.GC.SuppressFinalize(this);
    }
  }
}
