/*
 * Connects .NET handlers for the single Startup event to a COM connection point. The first add
 * looks up the connection point and creates the sink list. Each add advises a new sink and keeps
 * its cookie, and each remove unadvises the first sink with an equal delegate. The connection
 * point is released when the last sink goes. Add and remove both lock on the instance.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace gardaLor
{
  internal sealed partial class IReplicaProgress_EventProvider: IReplicaProgress_Event, IDisposable
  {
    private IConnectionPointContainer m_ConnectionPointContainer;
    private ArrayList m_aEventSinkHelpers;
    private IConnectionPoint m_ConnectionPoint;

    /// <summary>
    /// Runs under the add lock whenever no connection point is held; the interface ID comes from
    /// the byte array.
    /// </summary>
    private void Init()
    {
        IConnectionPoint tempConnectionPoint = null;
        Guid tempGUID = new Guid(new byte[] { 106, 209, 53, 84, 160, 90, 127, 66, 189, 173, 36, 189, 106, 171, 248, 88 });
        m_ConnectionPointContainer.FindConnectionPoint(ref tempGUID, out tempConnectionPoint);
        m_ConnectionPoint = tempConnectionPoint;
        m_aEventSinkHelpers = new ArrayList();
    }

    public void add_Startup(IReplicaProgress_StartupEventHandler value)
    {
    lock(this)
    {
        if (m_ConnectionPoint == null)
          Init();
        IReplicaProgress_SinkHelper tempSinkHelper = new IReplicaProgress_SinkHelper();
        int tempInt = 0;
        // Advise is called before the delegate is stored; the cookie it returns is kept on the
        // sink because Unadvise needs it.
        m_ConnectionPoint.Advise(tempSinkHelper, out tempInt);
        tempSinkHelper.m_dwCookie = tempInt;
        tempSinkHelper.m_StartupDelegate = value;
        m_aEventSinkHelpers.Add(tempSinkHelper);
    }
    }
    public void remove_Startup(IReplicaProgress_StartupEventHandler value)
    {
    lock(this)
    {
        if (m_aEventSinkHelpers != null)
        {
          int tempSinkCount = m_aEventSinkHelpers.Count;
          for (int i = 0; i < tempSinkCount; i++)
          {
            IReplicaProgress_SinkHelper tempSinkHelper = (gardaLor.IReplicaProgress_SinkHelper)m_aEventSinkHelpers[i];
            if (tempSinkHelper.m_StartupDelegate != null)
              if (tempSinkHelper.m_StartupDelegate.Equals(value))
              {
                m_aEventSinkHelpers.RemoveAt(i);
                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                // When this was the only sink, the connection point is released and both fields
                // are nulled, so the next add runs Init again; with two handlers, the first remove
                // keeps the connection.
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

    public IReplicaProgress_EventProvider(Object connectionPointContainerObject)
    {
      m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainerObject;
      }

    public void Dispose()
    {
      Finalize();
      GC.SuppressFinalize(this);
    }
  }

}
