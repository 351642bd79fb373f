/*
 * Bridges COM connection-point events from a raster status source and a 3D scene graph source to
 * .NET delegates. Sink helper classes implement the source's outgoing interface, and each of their
 * methods calls the one delegate stored in its matching field, or does nothing when that field is
 * null. Each event provider wraps an object cast to IConnectionPointContainer. The first add_ call
 * looks up the connection point; every add_ call then creates a new sink helper, advises it,
 * stores the returned cookie on it and keeps it in a list. A remove_ call finds the first helper
 * with an equal delegate, unadvises it by its cookie and, once no helper of any kind remains,
 * releases the connection point so that a later add starts over; all of this runs under a lock on
 * the provider instance.
 */
namespace gardaLor
{
  /// <summary>
  /// Sink object handed to a source as an IRasterStatus implementation. FHidden keeps it out of
  /// type-library browsing, and ClassInterfaceType.None means COM reaches it only through the
  /// interface it implements.
  /// </summary>
  [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
  [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
  public sealed class IRasterStatus_SinkHelper : ESRI.ArcGIS.DataSourcesRaster.IRasterStatus
  {
    /// <summary>
    /// Handler for FireStart; while it is null, FireStart calls are dropped.
    /// </summary>
    public IRasterStatus_FireStartEventHandler m_FireStartDelegate;

    /// <summary>
    /// Passes Min and Max to the start delegate unchanged, with no check that Min is below Max.
    /// </summary>
    public void FireStart(int Min, int Max)
    {
      if (m_FireStartDelegate != null)
      {
        m_FireStartDelegate(Min, Max);
        return;
      }
    }

    public IRasterStatus_FireStepEventHandler m_FireStepDelegate;

    /// <summary>
    /// Forwards each step value as received; it is not compared with the Min and Max that FireStart
    /// delivered.
    /// </summary>
    public void FireStep(int Step)
    {
      if (m_FireStepDelegate != null)
      {
        m_FireStepDelegate(Step);
        return;
      }
    }

    public IRasterStatus_FireStopEventHandler m_FireStopDelegate;

    /// <summary>
    /// Takes no arguments; with no stop delegate set, the call has no effect.
    /// </summary>
    public void FireStop()
    {
      if (m_FireStopDelegate != null)
      {
        m_FireStopDelegate();
        return;
      }
    }

    /// <summary>
    /// Cookie from IConnectionPoint.Advise for this sink, kept so the same registration can later
    /// be passed to Unadvise; 0 until it is assigned.
    /// </summary>
    public int m_dwCookie;

    /// <summary>
    /// Internal, so only this assembly creates helpers; each one starts with a zero cookie and no
    /// handlers, and the caller fills them in after Advise.
    /// </summary>
    internal IRasterStatus_SinkHelper()
		{
			m_dwCookie=0;
			m_FireStartDelegate=null;
			m_FireStepDelegate=null;
			m_FireStopDelegate=null;
		}
  }
}
namespace gardaLor
{


  internal sealed partial class IRasterStatusEvent2_EventProvider : IRasterStatusEvent2_Event, System.IDisposable
  {
    /// <summary>
    /// Set only by the constructor and read only by Init, which asks it for the event connection
    /// point.
    /// </summary>
    private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

    /// <summary>
    /// Runs under the lock, from an add_ method, only when m_ConnectionPoint is null, so the point
    /// and the sink list are created together. If FindConnectionPoint throws, neither field is
    /// assigned and the exception leaves the add_ call.
    /// </summary>
    void Init()
    {
      System.Runtime.InteropServices.ComTypes.IConnectionPoint pCPoint=null;
			// Interface ID of the outgoing event interface, built from 16 bytes with the
			// Guid(byte[]) constructor and passed by ref to FindConnectionPoint.
			System.Guid riid = new System.Guid(new byte[] {0x80, 0xf0, 0x72, 0x38, 0x32, 0xb9, 0x24, 0x4a, 0x94, 0x1d, 0x21, 0xec, 0x0d, 0x43, 0xf0, 0xb7 });
      m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pCPoint);
      m_ConnectionPoint=pCPoint;
      // Always a new list, so helpers from an earlier connection never mix with the new one.
      m_aEventSinkHelpers=new System.Collections.ArrayList();
    }


    /// <summary>
    /// Advised sink helpers in the order added, for all three events together; null before the
    /// first add and after the last remove.
    /// </summary>
    private System.Collections.ArrayList m_aEventSinkHelpers;
    /// <summary>
    /// Assigned by Init and cleared by the remove that takes out the last helper; add_ methods
    /// treat null here as the signal to call Init.
    /// </summary>
    private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;


    /// <summary>
    /// Gives the handler its own sink helper and its own Advise. Adding the same handler twice
    /// therefore creates two helpers and two cookies, and the handler runs twice per event. Locking
    /// this instance keeps concurrent add and remove calls from racing on the point and the list.
    /// </summary>
    public void add_Title(gardaLor.IRasterStatusEvent2_TitleEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        int cookie=0;
        // Lazy setup, on the first add or the first add after the connection was released.
        if (m_ConnectionPoint==null)
        {
          Init();
        }
        IRasterStatusEvent2_SinkHelper eventSinkHelper=new IRasterStatusEvent2_SinkHelper();
        // From here the source holds the helper as a sink; the out cookie names this registration.
        m_ConnectionPoint.Advise(eventSinkHelper,out cookie);
        // Stored on the helper so that remove_Title can unadvise exactly this registration.
        eventSinkHelper.m_dwCookie=cookie;
        eventSinkHelper.m_TitleDelegate=eventHandler;
        // Listed so that the remove methods can find it by its delegate.
        m_aEventSinkHelpers.Add(eventSinkHelper);
      }
      finally
      {
        // Runs even when Init or Advise throws, so a failed add never leaves the instance locked.
        System.Threading.Monitor.Exit(this);
      }
    }




    /// <summary>
    /// Removes one registration only. The scan stops at the first helper whose Title delegate is
    /// equal under Delegate.Equals (same target and method). A handler that was never added, or a
    /// call after the list was cleared, changes nothing. Example: with helpers [A, B], removing A
    /// gives aCount 2, so [B] stays connected. Removing B then sees aCount 1, unadvises it and
    /// releases the point.
    /// </summary>
    public void remove_Title(gardaLor.IRasterStatusEvent2_TitleEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        // Null before any add or after the last remove, in which case there is nothing to
        // unadvise.
        if (m_aEventSinkHelpers!=null)
        {
          // Count taken before RemoveAt; it tells whether the matched helper is the last one.
          int aCount=m_aEventSinkHelpers.Count;
          for (int index=0;index<aCount;index++)
          {
            IRasterStatusEvent2_SinkHelper eventSinkHelper=(IRasterStatusEvent2_SinkHelper)m_aEventSinkHelpers[index];
            if ((eventSinkHelper.m_TitleDelegate!=null) && (eventSinkHelper.m_TitleDelegate.Equals(eventHandler)))
            {
              m_aEventSinkHelpers.RemoveAt(index);
              // Stops the source's calls into this helper, using the cookie from add_Title.
              m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
              // aCount counts helpers of every event, so the connection is released only when this
              // was the last registration of any kind.
              if (aCount==1)
              {
                // Drops the wrapper's reference to the connection point. The nulls below make the
                // next add run Init again.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint=null;
                m_aEventSinkHelpers=null;
              }
              // Needed right after RemoveAt: the list has shrunk but aCount has not, so continuing
              // would index past its end.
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
    /// Same steps as add_Title, but only the Message delegate is set on the new helper, so each
    /// Message handler costs one Advise of its own.
    /// </summary>
    public void add_Message(gardaLor.IRasterStatusEvent2_MessageEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        int cookie=0;
        if (m_ConnectionPoint==null)
        {
          Init();
        }
        IRasterStatusEvent2_SinkHelper eventSinkHelper=new IRasterStatusEvent2_SinkHelper();
        m_ConnectionPoint.Advise(eventSinkHelper,out cookie);
        eventSinkHelper.m_dwCookie=cookie;
        eventSinkHelper.m_MessageDelegate=eventHandler;
        m_aEventSinkHelpers.Add(eventSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }




    /// <summary>
    /// Compares only the Message delegate. A helper holding a Title or Continue handler is skipped
    /// here, even one wrapping an equal delegate.
    /// </summary>
    public void remove_Message(gardaLor.IRasterStatusEvent2_MessageEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers!=null)
        {
          int aCount=m_aEventSinkHelpers.Count;
          for (int index=0;index<aCount;index++)
          {
            IRasterStatusEvent2_SinkHelper eventSinkHelper=(IRasterStatusEvent2_SinkHelper)m_aEventSinkHelpers[index];
            if ((eventSinkHelper.m_MessageDelegate!=null) && (eventSinkHelper.m_MessageDelegate.Equals(eventHandler)))
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
              // Releases the shared point only when the list held one helper; Title and Continue
              // registrations that are still listed keep it alive.
              if (aCount==1)
              {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint=null;
                m_aEventSinkHelpers=null;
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
    /// Sets only the Continue delegate; as with the other adds, a failure in Init or Advise means
    /// no helper is listed.
    /// </summary>
    public void add_Continue(gardaLor.IRasterStatusEvent2_ContinueEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        int cookie=0;
        if (m_ConnectionPoint==null)
        {
          Init();
        }
        IRasterStatusEvent2_SinkHelper eventSinkHelper=new IRasterStatusEvent2_SinkHelper();
        m_ConnectionPoint.Advise(eventSinkHelper,out cookie);
        eventSinkHelper.m_dwCookie=cookie;
        eventSinkHelper.m_ContinueDelegate=eventHandler;
        m_aEventSinkHelpers.Add(eventSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }




    /// <summary>
    /// Removes the first helper with an equal Continue delegate; any further duplicates need
    /// further calls.
    /// </summary>
    public void remove_Continue(gardaLor.IRasterStatusEvent2_ContinueEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers!=null)
        {
          int aCount=m_aEventSinkHelpers.Count;
          for (int index=0;index<aCount;index++)
          {
            IRasterStatusEvent2_SinkHelper eventSinkHelper=(IRasterStatusEvent2_SinkHelper)m_aEventSinkHelpers[index];
            if ((eventSinkHelper.m_ContinueDelegate!=null) && (eventSinkHelper.m_ContinueDelegate.Equals(eventHandler)))
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
              if (aCount==1)
              {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint=null;
                m_aEventSinkHelpers=null;
              }
              // Leaves the loop after the single removal, before the stale aCount could be used as
              // an index.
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
    /// Throws InvalidCastException if connectionPointContainer does not implement IConnectionPointContainer. No COM call
    /// is made until the first add.
    /// </summary>
    public IRasterStatusEvent2_EventProvider(object connectionPointContainer)
    {
      m_ConnectionPointContainer=(System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
    }


    /// <summary>
    /// Runs the class's Finalize teardown directly, then tells the GC not to run the finalizer for
    /// this instance again.
    /// </summary>
    public void Dispose()
    {
      Finalize();
      System.GC.SuppressFinalize(this);
    }
  }

}
namespace gardaLor
{
  /// <summary>
  /// Sink object for the scene graph's ISceneGraphEventsDisp events, with the same attributes as
  /// the raster status helper; each interface method forwards to one delegate field.
  /// </summary>
  [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
  [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
  public sealed class ISceneGraphEventsDisp_SinkHelper : ESRI.ArcGIS.Analyst3D.ISceneGraphEventsDisp
  {
    /// <summary>
    /// Null unless the provider's add_ActiveViewerChanged set it; the new viewer is passed through
    /// as received.
    /// </summary>
    public ISceneGraphEventsDisp_ActiveViewerChangedEventHandler m_ActiveViewerChangedDelegate;

    public void ActiveViewerChanged(ESRI.ArcGIS.Analyst3D.ISceneViewer NewViewer)
    {
      if (m_ActiveViewerChangedDelegate!=null)
      {
        m_ActiveViewerChangedDelegate(NewViewer);
        return;
      }
    }

    public ISceneGraphEventsDisp_ViewerAddedEventHandler m_ViewerAddedDelegate;

    /// <summary>
    /// Forwards the added viewer; nothing happens when no delegate is set.
    /// </summary>
    public void ViewerAdded(ESRI.ArcGIS.Analyst3D.ISceneViewer AddedViewer)
    {
      if (m_ViewerAddedDelegate!=null)
      {
        m_ViewerAddedDelegate(AddedViewer);
        return;
      }
    }

    public ISceneGraphEventsDisp_ViewerRemovedEventHandler m_ViewerRemovedDelegate;

    /// <summary>
    /// Same pass-through for the removed viewer.
    /// </summary>
    public void ViewerRemoved(ESRI.ArcGIS.Analyst3D.ISceneViewer RemovedViewer)
    {
      if (m_ViewerRemovedDelegate!=null)
      {
        m_ViewerRemovedDelegate(RemovedViewer);
        return;
      }
    }

    public ISceneGraphEventsDisp_InteractionStoppedEventHandler m_InteractionStoppedDelegate;

    /// <summary>
    /// Takes no arguments; it is dropped when no delegate is set.
    /// </summary>
    public void InteractionStopped()
    {
      if (m_InteractionStoppedDelegate!=null)
      {
        m_InteractionStoppedDelegate();
        return;
      }
    }

    public ISceneGraphEventsDisp_RecordingStartedEventHandler m_RecordingStartedDelegate;

    /// <summary>
    /// The File string goes to the delegate unchanged, with no null or empty check.
    /// </summary>
    public void RecordingStarted(string File)
    {
      if (m_RecordingStartedDelegate!=null)
      {
        m_RecordingStartedDelegate(File);
        return;
      }
    }

    public ISceneGraphEventsDisp_RecordingStoppedEventHandler m_RecordingStoppedDelegate;

    /// <summary>
    /// Dropped when no delegate is set.
    /// </summary>
    public void RecordingStopped()
    {
      if (m_RecordingStoppedDelegate!=null)
      {
        m_RecordingStoppedDelegate();
        return;
      }
    }

    public ISceneGraphEventsDisp_BeforeDrawEventHandler m_BeforeDrawDelegate;

    /// <summary>
    /// The only member here that returns a value. The delegate's bool goes back to the source
    /// unchanged, and with no delegate the result is false (default(bool)). With several BeforeDraw
    /// handlers, each sits in its own helper and gives its own answer.
    /// </summary>
    public bool BeforeDraw(ESRI.ArcGIS.Analyst3D.ISceneViewer aViewer)
    {
      if (m_BeforeDrawDelegate!=null)
      {
        return m_BeforeDrawDelegate(aViewer);
      }
      return default(bool);
    }

    public ISceneGraphEventsDisp_AfterDrawEventHandler m_AfterDrawDelegate;

    /// <summary>
    /// Forwards the viewer after drawing; dropped when no delegate is set.
    /// </summary>
    public void AfterDraw(ESRI.ArcGIS.Analyst3D.ISceneViewer aViewer)
    {
      if (m_AfterDrawDelegate!=null)
      {
        m_AfterDrawDelegate(aViewer);
        return;
      }
    }

    /// <summary>
    /// Advise cookie for this helper, 0 until the provider assigns it; used by the provider's
    /// Unadvise.
    /// </summary>
    public int m_dwCookie;

    /// <summary>
    /// Every delegate starts null, so a helper responds only to the one event whose field the
    /// provider fills.
    /// </summary>
    internal ISceneGraphEventsDisp_SinkHelper()
		{
			m_dwCookie=0;
			m_ActiveViewerChangedDelegate=null;
			m_ViewerAddedDelegate=null;
			m_ViewerRemovedDelegate=null;
			m_InteractionStoppedDelegate=null;
			m_RecordingStartedDelegate=null;
			m_RecordingStoppedDelegate=null;
			m_BeforeDrawDelegate=null;
			m_AfterDrawDelegate=null;
		}
  }

}
namespace gardaLor
{


  internal sealed partial class ISceneGraphEventsDisp_EventProvider : ISceneGraphEventsDisp_Event, System.IDisposable
  {
    /// <summary>
    /// Kept from construction; Init is its only user.
    /// </summary>
    private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

    /// <summary>
    /// Looks up the connection point for the scene graph event interface and starts a new, empty
    /// sink list. It is only reached under the lock when no connection is held.
    /// </summary>
    void Init()
    {
      System.Runtime.InteropServices.ComTypes.IConnectionPoint pCPoint=null;
			// The 16 bytes build, through Guid(byte[]), the interface ID that FindConnectionPoint
			// needs.
			System.Guid riid = new System.Guid(new byte[] {0x9b, 0x66, 0x1c, 0x1d, 0xde, 0x13, 0xd4, 0x11, 0x80, 0xdf, 0x00, 0xc0, 0x4f, 0xa0, 0xad, 0xf8 });
      m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pCPoint);
      m_ConnectionPoint=pCPoint;
      m_aEventSinkHelpers=new System.Collections.ArrayList();
    }


    /// <summary>
    /// Holds helpers for all eight events together; null whenever no connection is held.
    /// </summary>
    private System.Collections.ArrayList m_aEventSinkHelpers;
    /// <summary>
    /// A null value here makes the next add call Init.
    /// </summary>
    private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;


    /// <summary>
    /// Creates a helper carrying only this delegate and advises it. The cookie is stored before the
    /// helper is listed, so any listed helper can be unadvised.
    /// </summary>
    public void add_ActiveViewerChanged(gardaLor.ISceneGraphEventsDisp_ActiveViewerChangedEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        int cookie=0;
        // First add, or first add after a full release, connects again.
        if (m_ConnectionPoint==null)
        {
          Init();
        }
        ISceneGraphEventsDisp_SinkHelper eventSinkHelper=new ISceneGraphEventsDisp_SinkHelper();
        // The source calls this helper on every event from now on; only the field set below makes
        // it act.
        m_ConnectionPoint.Advise(eventSinkHelper,out cookie);
        eventSinkHelper.m_dwCookie=cookie;
        eventSinkHelper.m_ActiveViewerChangedDelegate=eventHandler;
        m_aEventSinkHelpers.Add(eventSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }




    /// <summary>
    /// Removes the first helper whose ActiveViewerChanged delegate equals the handler. Unknown
    /// handlers and calls with no list are ignored.
    /// </summary>
    public void remove_ActiveViewerChanged(gardaLor.ISceneGraphEventsDisp_ActiveViewerChangedEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers!=null)
        {
          int aCount=m_aEventSinkHelpers.Count;
          for (int index=0;index<aCount;index++)
          {
            ISceneGraphEventsDisp_SinkHelper eventSinkHelper=(ISceneGraphEventsDisp_SinkHelper)m_aEventSinkHelpers[index];
            if ((eventSinkHelper.m_ActiveViewerChangedDelegate!=null) && (eventSinkHelper.m_ActiveViewerChangedDelegate.Equals(eventHandler)))
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
              // 1 here means the removed helper was the last of any event kind, so the point is
              // released and both fields are cleared.
              if (aCount==1)
              {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint=null;
                m_aEventSinkHelpers=null;
              }
              // Required after RemoveAt, since aCount was not lowered with the list.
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
    /// One Advise per ViewerAdded handler, under the instance lock.
    /// </summary>
    public void add_ViewerAdded(gardaLor.ISceneGraphEventsDisp_ViewerAddedEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        int cookie=0;
        if (m_ConnectionPoint==null)
        {
          Init();
        }
        ISceneGraphEventsDisp_SinkHelper eventSinkHelper=new ISceneGraphEventsDisp_SinkHelper();
        m_ConnectionPoint.Advise(eventSinkHelper,out cookie);
        eventSinkHelper.m_dwCookie=cookie;
        eventSinkHelper.m_ViewerAddedDelegate=eventHandler;
        m_aEventSinkHelpers.Add(eventSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }




    /// <summary>
    /// Matches only on the ViewerAdded field; helpers for other events are skipped.
    /// </summary>
    public void remove_ViewerAdded(gardaLor.ISceneGraphEventsDisp_ViewerAddedEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers!=null)
        {
          int aCount=m_aEventSinkHelpers.Count;
          for (int index=0;index<aCount;index++)
          {
            ISceneGraphEventsDisp_SinkHelper eventSinkHelper=(ISceneGraphEventsDisp_SinkHelper)m_aEventSinkHelpers[index];
            if ((eventSinkHelper.m_ViewerAddedDelegate!=null) && (eventSinkHelper.m_ViewerAddedDelegate.Equals(eventHandler)))
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
              if (aCount==1)
              {
                // Releasing the point also means the next add, of any event, runs Init again.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint=null;
                m_aEventSinkHelpers=null;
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
    /// Same steps for ViewerRemoved.
    /// </summary>
    public void add_ViewerRemoved(gardaLor.ISceneGraphEventsDisp_ViewerRemovedEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        int cookie=0;
        if (m_ConnectionPoint==null)
        {
          Init();
        }
        ISceneGraphEventsDisp_SinkHelper eventSinkHelper=new ISceneGraphEventsDisp_SinkHelper();
        m_ConnectionPoint.Advise(eventSinkHelper,out cookie);
        eventSinkHelper.m_dwCookie=cookie;
        eventSinkHelper.m_ViewerRemovedDelegate=eventHandler;
        m_aEventSinkHelpers.Add(eventSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }




    /// <summary>
    /// A handler added twice is removed one helper per call.
    /// </summary>
    public void remove_ViewerRemoved(gardaLor.ISceneGraphEventsDisp_ViewerRemovedEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers!=null)
        {
          int aCount=m_aEventSinkHelpers.Count;
          for (int index=0;index<aCount;index++)
          {
            ISceneGraphEventsDisp_SinkHelper eventSinkHelper=(ISceneGraphEventsDisp_SinkHelper)m_aEventSinkHelpers[index];
            if ((eventSinkHelper.m_ViewerRemovedDelegate!=null) && (eventSinkHelper.m_ViewerRemovedDelegate.Equals(eventHandler)))
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
              if (aCount==1)
              {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint=null;
                m_aEventSinkHelpers=null;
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
    /// Sets only the InteractionStopped delegate.
    /// </summary>
    public void add_InteractionStopped(gardaLor.ISceneGraphEventsDisp_InteractionStoppedEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        int cookie=0;
        if (m_ConnectionPoint==null)
        {
          Init();
        }
        ISceneGraphEventsDisp_SinkHelper eventSinkHelper=new ISceneGraphEventsDisp_SinkHelper();
        m_ConnectionPoint.Advise(eventSinkHelper,out cookie);
        eventSinkHelper.m_dwCookie=cookie;
        eventSinkHelper.m_InteractionStoppedDelegate=eventHandler;
        m_aEventSinkHelpers.Add(eventSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }




    /// <summary>
    /// Ignores the call when no helper matches.
    /// </summary>
    public void remove_InteractionStopped(gardaLor.ISceneGraphEventsDisp_InteractionStoppedEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers!=null)
        {
          int aCount=m_aEventSinkHelpers.Count;
          for (int index=0;index<aCount;index++)
          {
            ISceneGraphEventsDisp_SinkHelper eventSinkHelper=(ISceneGraphEventsDisp_SinkHelper)m_aEventSinkHelpers[index];
            if ((eventSinkHelper.m_InteractionStoppedDelegate!=null) && (eventSinkHelper.m_InteractionStoppedDelegate.Equals(eventHandler)))
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
              if (aCount==1)
              {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint=null;
                m_aEventSinkHelpers=null;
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
    /// Sets only the RecordingStarted delegate on the new helper.
    /// </summary>
    public void add_RecordingStarted(gardaLor.ISceneGraphEventsDisp_RecordingStartedEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        int cookie=0;
        if (m_ConnectionPoint==null)
        {
          Init();
        }
        ISceneGraphEventsDisp_SinkHelper eventSinkHelper=new ISceneGraphEventsDisp_SinkHelper();
        m_ConnectionPoint.Advise(eventSinkHelper,out cookie);
        eventSinkHelper.m_dwCookie=cookie;
        eventSinkHelper.m_RecordingStartedDelegate=eventHandler;
        m_aEventSinkHelpers.Add(eventSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }




    /// <summary>
    /// Unadvises by the cookie saved in add_RecordingStarted, not by the handler.
    /// </summary>
    public void remove_RecordingStarted(gardaLor.ISceneGraphEventsDisp_RecordingStartedEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers!=null)
        {
          int aCount=m_aEventSinkHelpers.Count;
          for (int index=0;index<aCount;index++)
          {
            ISceneGraphEventsDisp_SinkHelper eventSinkHelper=(ISceneGraphEventsDisp_SinkHelper)m_aEventSinkHelpers[index];
            if ((eventSinkHelper.m_RecordingStartedDelegate!=null) && (eventSinkHelper.m_RecordingStartedDelegate.Equals(eventHandler)))
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
              if (aCount==1)
              {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint=null;
                m_aEventSinkHelpers=null;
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
    /// Same lazy setup and per-handler Advise, for RecordingStopped.
    /// </summary>
    public void add_RecordingStopped(gardaLor.ISceneGraphEventsDisp_RecordingStoppedEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        int cookie=0;
        if (m_ConnectionPoint==null)
        {
          Init();
        }
        ISceneGraphEventsDisp_SinkHelper eventSinkHelper=new ISceneGraphEventsDisp_SinkHelper();
        m_ConnectionPoint.Advise(eventSinkHelper,out cookie);
        eventSinkHelper.m_dwCookie=cookie;
        eventSinkHelper.m_RecordingStoppedDelegate=eventHandler;
        m_aEventSinkHelpers.Add(eventSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }




    /// <summary>
    /// Other events keep the connection alive until their helpers are gone too.
    /// </summary>
    public void remove_RecordingStopped(gardaLor.ISceneGraphEventsDisp_RecordingStoppedEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers!=null)
        {
          int aCount=m_aEventSinkHelpers.Count;
          for (int index=0;index<aCount;index++)
          {
            ISceneGraphEventsDisp_SinkHelper eventSinkHelper=(ISceneGraphEventsDisp_SinkHelper)m_aEventSinkHelpers[index];
            if ((eventSinkHelper.m_RecordingStoppedDelegate!=null) && (eventSinkHelper.m_RecordingStoppedDelegate.Equals(eventHandler)))
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
              if (aCount==1)
              {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint=null;
                m_aEventSinkHelpers=null;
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
    /// Each BeforeDraw handler gets its own helper, so the source gets one bool per registered
    /// handler.
    /// </summary>
    public void add_BeforeDraw(gardaLor.ISceneGraphEventsDisp_BeforeDrawEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        int cookie=0;
        if (m_ConnectionPoint==null)
        {
          Init();
        }
        ISceneGraphEventsDisp_SinkHelper eventSinkHelper=new ISceneGraphEventsDisp_SinkHelper();
        m_ConnectionPoint.Advise(eventSinkHelper,out cookie);
        eventSinkHelper.m_dwCookie=cookie;
        eventSinkHelper.m_BeforeDrawDelegate=eventHandler;
        m_aEventSinkHelpers.Add(eventSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }




    /// <summary>
    /// Removes one BeforeDraw registration; the remaining helpers keep answering.
    /// </summary>
    public void remove_BeforeDraw(gardaLor.ISceneGraphEventsDisp_BeforeDrawEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers!=null)
        {
          int aCount=m_aEventSinkHelpers.Count;
          for (int index=0;index<aCount;index++)
          {
            ISceneGraphEventsDisp_SinkHelper eventSinkHelper=(ISceneGraphEventsDisp_SinkHelper)m_aEventSinkHelpers[index];
            if ((eventSinkHelper.m_BeforeDrawDelegate!=null) && (eventSinkHelper.m_BeforeDrawDelegate.Equals(eventHandler)))
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
              if (aCount==1)
              {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint=null;
                m_aEventSinkHelpers=null;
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
    /// Last add method; it follows the same Init, Advise, cookie and list order.
    /// </summary>
    public void add_AfterDraw(gardaLor.ISceneGraphEventsDisp_AfterDrawEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        int cookie=0;
        if (m_ConnectionPoint==null)
        {
          Init();
        }
        ISceneGraphEventsDisp_SinkHelper eventSinkHelper=new ISceneGraphEventsDisp_SinkHelper();
        m_ConnectionPoint.Advise(eventSinkHelper,out cookie);
        eventSinkHelper.m_dwCookie=cookie;
        eventSinkHelper.m_AfterDrawDelegate=eventHandler;
        m_aEventSinkHelpers.Add(eventSinkHelper);
      }
      finally
      {
        System.Threading.Monitor.Exit(this);
      }
    }




    /// <summary>
    /// Removes the first matching AfterDraw helper and releases the point if it was the only one
    /// listed.
    /// </summary>
    public void remove_AfterDraw(gardaLor.ISceneGraphEventsDisp_AfterDrawEventHandler eventHandler)
    {
      System.Threading.Monitor.Enter(this);
      try
      {
        if (m_aEventSinkHelpers!=null)
        {
          int aCount=m_aEventSinkHelpers.Count;
          for (int index=0;index<aCount;index++)
          {
            ISceneGraphEventsDisp_SinkHelper eventSinkHelper=(ISceneGraphEventsDisp_SinkHelper)m_aEventSinkHelpers[index];
            if ((eventSinkHelper.m_AfterDrawDelegate!=null) && (eventSinkHelper.m_AfterDrawDelegate.Equals(eventHandler)))
            {
              m_aEventSinkHelpers.RemoveAt(index);
              m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
              if (aCount==1)
              {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint=null;
                m_aEventSinkHelpers=null;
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
    /// Throws InvalidCastException if connectionPointContainer is not a connection point container. No connection is
    /// made until the first add.
    /// </summary>
    public ISceneGraphEventsDisp_EventProvider(object connectionPointContainer)
    {
      m_ConnectionPointContainer=(System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
    }


    /// <summary>
    /// Calls Finalize directly, then suppresses the GC finalizer so the teardown is not run twice.
    /// </summary>
    public void Dispose()
    {
      Finalize();
      System.GC.SuppressFinalize(this);
    }
  }

}
