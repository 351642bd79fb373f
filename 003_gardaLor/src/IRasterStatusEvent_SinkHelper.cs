/*
 * Receives callbacks from a COM raster status source and forwards Start, Step and Stop to
 * whichever delegates are set; a callback whose delegate is unset does nothing. The internal
 * constructor clears all three delegates, and m_dwCookie starts at zero, holding an int cookie
 * that the creator of the sink sets.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.DataSourcesRaster;

namespace gardaLor
{
  [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
  public sealed class IRasterStatusEvent_SinkHelper: IRasterStatusEvent
  {
    #region IRasterStatusEvent_SinkHelper Members
    public IRasterStatusEvent_StartEventHandler m_StartDelegate;
    public IRasterStatusEvent_StepEventHandler m_StepDelegate;
    public IRasterStatusEvent_StopEventHandler m_StopDelegate;

    public void Start(int NumSteps, int Type)
    {
        if (m_StartDelegate != null)
            m_StartDelegate(NumSteps, Type);
    }

    public void Step(int Percent)
    {
        if (m_StepDelegate != null)
            m_StepDelegate(Percent);
    }

    public void Stop()
    {
        if (m_StopDelegate != null)
            m_StopDelegate();
    }
    #endregion

    internal IRasterStatusEvent_SinkHelper()
    {
      m_dwCookie = 0;
      m_StartDelegate = null;
      m_StepDelegate = null;
      m_StopDelegate = null;
      }

    public int m_dwCookie;
  }

}
