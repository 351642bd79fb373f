/*
 * Receives replica progress callbacks from a COM source; Startup is passed to m_StartupDelegate
 * when one is set and is dropped otherwise, and the three property setters store nothing.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.GeoDatabaseDistributed;

namespace gardaLor
{
  [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
  public sealed class IReplicaProgress_SinkHelper: IReplicaProgress
  {
    #region IReplicaProgress_SinkHelper Members
    public IReplicaProgress_StartupEventHandler m_StartupDelegate;

    public void Startup(esriReplicaProgress Progress)
    {
        if (m_StartupDelegate != null)
            m_StartupDelegate(Progress);
    }

    public esriReplicaProgress CurrentReplicaOperation
    {
      set
      {
        }
    }

    public int ReplicaOperations
    {
      set
      {
        }
    }

    public int ReplicaObjectCount
    {
      set
      {
        }
    }
    #endregion

    internal IReplicaProgress_SinkHelper()
    {
      m_dwCookie = 0;
      m_StartupDelegate = null;
      }

    /// <summary>
    /// Starts at zero and holds an int cookie set by whoever creates the sink.
    /// </summary>
    public int m_dwCookie;
  }

}
