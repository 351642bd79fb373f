// The providers' other partial part: the finalizer that Dispose runs at once through reflection.
namespace ESRI.ArcGIS.ArcCatalog
{
    using System.Collections;
    using System.Runtime.InteropServices.ComTypes;

    internal static class EventProviderTeardown
    {
        /// <summary>
        /// Unadvises every sink still held and releases the connection point, under the provider's
        /// lock as its add and remove methods take it. A finalizer lets nothing escape.
        /// </summary>
        internal static void Run(object provider, IConnectionPoint connectionPoint, ArrayList sinkHelpers, System.Func<object, int> cookie)
        {
			System.Threading.Monitor.Enter(provider);
			try
			{
            if (connectionPoint != null)
            {
                foreach (object sinkHelper in sinkHelpers)
                    connectionPoint.Unadvise(cookie(sinkHelper));
                System.Runtime.InteropServices.Marshal.ReleaseComObject(connectionPoint);
            }
			}
			catch (System.Exception)
			{
			}
			finally
			{
				System.Threading.Monitor.Exit(provider);
			}
        }
    }

    internal sealed partial class IApplicationStatusEvents_EventProvider
    {
        ~IApplicationStatusEvents_EventProvider()
        {
            EventProviderTeardown.Run(this, m_ConnectionPoint, m_aEventSinkHelpers, sinkHelper => ((IApplicationStatusEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    internal sealed partial class IGxDocumentEvents_EventProvider
    {
        ~IGxDocumentEvents_EventProvider()
        {
            EventProviderTeardown.Run(this, m_ConnectionPoint, m_aEventSinkHelpers, sinkHelper => ((IGxDocumentEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    internal sealed partial class IGxDocumentEventsDisp_EventProvider
    {
        ~IGxDocumentEventsDisp_EventProvider()
        {
            EventProviderTeardown.Run(this, m_ConnectionPoint, m_aEventSinkHelpers, sinkHelper => ((IGxDocumentEventsDisp_SinkHelper)sinkHelper).m_dwCookie);
        }
    }
}
