/*
 * Routes the host's Initialized event to .NET delegates. Each added handler gets its own sink
 * object, which is advised separately on the host's connection point and forwards the host's call
 * to that one handler. The provider finds the connection point lazily on the first add and keeps
 * the sinks in a list with their cookies. A remove unadvises the matching sink, and when the last
 * sink goes the connection point is released so the next add starts over. All add and remove calls
 * take a lock on the provider.
 */
namespace ESRI.ArcGIS.ArcCatalog
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using ESRI.ArcGIS;

    //------------------------------------------------------------------------------------
    // Default Sink Helper
    //------------------------------------------------------------------------------------
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class IApplicationStatusEvents_SinkHelper : ESRI.ArcGIS.Framework.IApplicationStatusEvents
    {
        /// <summary>
        /// Only the provider creates sinks. The cookie stays zero until Advise returns the real
        /// one.
        /// </summary>
        internal IApplicationStatusEvents_SinkHelper()
        {
            m_dwCookie = 0;

            m_InitializedDelegate = null;
        }

        public void Initialized()
        {
            // With no handler attached, the host's call is simply ignored.
            if (m_InitializedDelegate != null)
            {
                m_InitializedDelegate();
                return;
            }
        }

        #region Sink Helper Data
        /// <summary>
        /// The provider sets this after advising the sink, and remove matches on it.
        /// </summary>
        public IApplicationStatusEvents_InitializedEventHandler m_InitializedDelegate;
        /// <summary>
        /// Identifies this sink's connection, so Unadvise detaches exactly this sink.
        /// </summary>
        public int m_dwCookie;
        #endregion
    }

    //------------------------------------------------------------------------------------
    // Default Event Provider
    //------------------------------------------------------------------------------------
    internal sealed partial class IApplicationStatusEvents_EventProvider : IApplicationStatusEvents_Event, IDisposable
    {
        #region "Member Variables" Code

        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;

        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs only while the connection point is null: before the first add, or after the last
        /// remove released it. It also starts a fresh, empty sink list.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            // Interface ID passed to FindConnectionPoint to select the outgoing event interface.
            Guid guid = new Guid(new byte[] { 0x7d, 0x62, 0x3e, 0xb9, 0x6, 0x85, 0x15, 0x49, 0x88, 0x7d, 0xb3, 0x6, 0xb0, 0x48, 0x2b, 0xa4});

            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }
        #endregion

        #region "Implement Event " Code
        public void add_Initialized(IApplicationStatusEvents_InitializedEventHandler handler)
        {
			// Locks the provider so concurrent adds and removes don't interleave on the connection
			// point and the list.
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint == null)
                Init();

            IApplicationStatusEvents_SinkHelper aSinkHelper = new IApplicationStatusEvents_SinkHelper();
            int cookie;
            // Advise hands the sink to the host, which may call Initialized on it from then on.
            // The returned cookie is what undoes it.
            m_ConnectionPoint.Advise(aSinkHelper, out cookie);
            aSinkHelper.m_dwCookie = cookie;
            // += on the null field leaves just this handler. A null handler leaves the field null,
            // and remove skips null delegates, so that sink is never matched.
            aSinkHelper.m_InitializedDelegate += handler;
            m_aEventSinkHelpers.Add(aSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        /// <summary>
        /// Detaches the first sink whose handler equals the one given. Nothing happens if no sink matches or
        /// nothing was ever added.
        /// </summary>
        public void remove_Initialized(IApplicationStatusEvents_InitializedEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
            int count = m_aEventSinkHelpers.Count;
            for (int i = 0; i < count; i++)
            {
                IApplicationStatusEvents_SinkHelper aSinkHelper = (IApplicationStatusEvents_SinkHelper)m_aEventSinkHelpers[i];

                if ((aSinkHelper.m_InitializedDelegate != null) && (aSinkHelper.m_InitializedDelegate.Equals(handler)))
                {
                    m_aEventSinkHelpers.RemoveAt(i);
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                    // count is the size before RemoveAt, so 1 means the list is now empty. For
                    // example, with two handlers added, the first removal keeps the connection
                    // point and the second releases it, so a later add calls Init again.
                    if (count == 1)
                    { 
						System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						}
                    break;
                }
            }
            }//if (m_aEventSinkHelpers != null)
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }


        #endregion

        #region Constructor, Destructor, and Dispose
        public IApplicationStatusEvents_EventProvider(Object connectionPointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
        }

        public void Dispose()
        {
                // C# code cannot call Finalize directly, so it is invoked through reflection on
                // this instance. SuppressFinalize then keeps the garbage collector from finalizing
                // it again.
                typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
                System.GC.SuppressFinalize(this);
        }

        #endregion
    }
}
