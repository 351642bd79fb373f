namespace ESRI.ArcGIS.ArcCatalog
{
    internal sealed partial class IApplicationStatusEvents_EventProvider
    {
        /// <summary>
        /// Unadvises every sink still held and releases the connection point. Dispose runs it at once.
        /// </summary>
        ~IApplicationStatusEvents_EventProvider()
        {
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint != null)
            {
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    IApplicationStatusEvents_SinkHelper aSinkHelper = (IApplicationStatusEvents_SinkHelper)m_aEventSinkHelpers[i];
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                }
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
            }
			}
			catch (System.Exception)
			{
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }
    }

    internal sealed partial class IGxDocumentEvents_EventProvider
    {
        /// <summary>
        /// Unadvises every sink still held and releases the connection point. Dispose runs it at once.
        /// </summary>
        ~IGxDocumentEvents_EventProvider()
        {
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint != null)
            {
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    IGxDocumentEvents_SinkHelper aSinkHelper = (IGxDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                }
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
            }
			}
			catch (System.Exception)
			{
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }
    }

    internal sealed partial class IGxDocumentEventsDisp_EventProvider
    {
        /// <summary>
        /// Unadvises every sink still held and releases the connection point. Dispose runs it at once.
        /// </summary>
        ~IGxDocumentEventsDisp_EventProvider()
        {
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint != null)
            {
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    IGxDocumentEventsDisp_SinkHelper aSinkHelper = (IGxDocumentEventsDisp_SinkHelper)m_aEventSinkHelpers[i];
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                }
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
            }
			}
			catch (System.Exception)
			{
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }
    }
}
