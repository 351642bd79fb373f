/*
 * Receives progress callbacks through INetworkLoaderProgress and forwards PutMessage and Step to
 * whichever delegates are assigned, doing nothing when a delegate is null. The MaxFeatures and
 * StepValue setters discard their values, and IsCancelled always returns false, so the caller is
 * never asked to stop.
 */
using System.Runtime.InteropServices;
using ESRI.ArcGIS.NetworkAnalysis;

namespace gardaLor
{
	#region Define EventProvider Helper Sink Class, INetworkLoaderProgress_SinkHelper
	[
		ClassInterface(ClassInterfaceType.None),
		TypeLibType(TypeLibTypeFlags.FHidden)
	]
  public sealed class INetworkLoaderProgress_SinkHelper : INetworkLoaderProgress
	{
    public INetworkLoaderProgress_PutMessageEventHandler m_PutMessageDelegate;
    public INetworkLoaderProgress_StepEventHandler m_StepDelegate;
		
    /// <summary>
    /// Starts at zero in the constructor, and nothing in this class reads it.
    /// </summary>
    public int m_dwCookie;

		#region Event Firing Methods for INetworkLoaderProgress_SinkHelper
    public int MaxFeatures 
    {
      set
      {
      }
    }

    public int StepValue 
    {
      set
      {
      }
    }

    public void PutMessage(esriNetworkLoaderProgress progType, string Str) 
    {
      if (m_PutMessageDelegate != null) 
      {
        m_PutMessageDelegate(progType, Str);
			} 
    }

    public void Step() 
    {
      if (m_StepDelegate != null) 
      {
        m_StepDelegate();
			} 
    }

    public bool IsCancelled 
    {
      get
      {
        return false;
      }
    }

		#endregion

    internal INetworkLoaderProgress_SinkHelper() 
    {
      m_dwCookie = 0;
      m_PutMessageDelegate = null;
      m_StepDelegate = null;
    }
	}
	#endregion
}
