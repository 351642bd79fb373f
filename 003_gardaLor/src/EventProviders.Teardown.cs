// The other partial part of the event providers whose Dispose runs a teardown declared elsewhere
// (Finalize() or Cleanup(), or the finalizer that Dispose invokes through reflection): it unadvises every sink still held, drops the list and releases the
// connection point, as each remove method does for its last sink. The providers whose Dispose has no
// such part call EventProviderTeardown.Run themselves.
namespace gardaLor
{
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// Holds the one teardown sequence shared by every provider part in this namespace block. Each
    /// part passes only its own two fields and a delegate that reads the cookie from its own sink
    /// helper type, so the unadvise, release and reset steps exist once.
    /// </summary>
    internal static class EventProviderTeardown
    {
        /// <summary>
        /// Runs under the provider's lock, as its add and remove methods do. Nothing is held before the
        /// first add or after the last remove.
        /// </summary>
        internal static void Run(object provider, ref IConnectionPoint connectionPoint, ref ArrayList sinkHelpers, System.Func<object, int> cookie)
        {
            // Locks on the provider object itself. Enter sits before the try so that the Exit in
            // finally runs only once the lock is actually held.
            System.Threading.Monitor.Enter(provider);
            // Every step after taking the lock sits inside this try. An exception from the cookie
            // delegate, Unadvise or ReleaseComObject therefore still frees the lock before it
            // reaches the caller.
            try
            {
                // A null connection point is the idle state, with nothing advised and nothing to
                // release. The end of this method nulls the field through ref, so a second call on
                // the same provider returns here without touching the list or the released
                // wrapper.
                if (connectionPoint == null)
                    return;
                // Precondition: whenever connectionPoint is non-null, sinkHelpers must be
                // non-null, or this foreach throws NullReferenceException. Each entry gets one
                // Unadvise with the cookie the delegate reads from it, in list order; three
                // helpers mean three calls. If one call throws, the later helpers stay advised,
                // the steps below are skipped, and both fields keep their values.
                foreach (object sinkHelper in sinkHelpers)
                    connectionPoint.Unadvise(cookie(sinkHelper));
                // Clear empties the ArrayList object itself, not just this reference. Any other
                // reference to the same list then also sees zero sinks.
                sinkHelpers.Clear();
                // Drops the runtime callable wrapper's reference to the connection point. The
                // wrapper must not be used afterwards, which is why the field is nulled on the
                // next line while the same lock is still held.
                Marshal.ReleaseComObject(connectionPoint);
                // Assigning through ref clears the provider's own field rather than a local copy.
                // This is what lets the null check above stop a repeated teardown from calling
                // Unadvise on a released wrapper.
                connectionPoint = null;
                // Nulls the list as well, so both fields return to the idle pair the null check
                // tests for.
                sinkHelpers = null;
            }
            finally
            {
                // Runs on every path, including the early return for a null connection point and
                // an exception raised partway through the loop.
                System.Threading.Monitor.Exit(provider);
            }
        }
    }

    partial class IAnnotationErrorEvents_EventProvider
    {
        /// <summary>
        /// Hands this provider's connection point and sink list to the shared teardown by ref. The
        /// lambda casts each list entry to IAnnotationErrorEvents_SinkHelper to read m_dwCookie, so
        /// an entry of any other type throws InvalidCastException inside the loop and ends the
        /// teardown early.
        /// </summary>
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IAnnotationErrorEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IARControlEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IARControlEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IBasicOverposterEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IBasicOverposterEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class ICustomizeDialogEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ICustomizeDialogEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IDisplayEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IDisplayEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IERasterStatus_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IERasterStatus_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IFeatureLayerSelectionEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IFeatureLayerSelectionEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IFeatureProgress_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IFeatureProgress_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IGeoReferenceEvents_EventProvider
    {
        /// <summary>
        /// The same teardown under the name Cleanup. The only per-provider difference is the sink
        /// helper type named in the cookie cast.
        /// </summary>
        private void Cleanup()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IGeoReferenceEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IGlobeDisplayEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IGlobeDisplayEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IGraphicsContainerEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IGraphicsContainerEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class ILayerEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ILayerEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IMapControlEvents2_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IMapControlEvents2_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IMapEvents2_EventProvider
    {
        /// <summary>
        /// IMapEvents2_EventProvider and IMapEvents3_EventProvider each hold their own connection
        /// point and list. Tearing down one leaves the other's sinks advised.
        /// </summary>
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IMapEvents2_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IMapEvents3_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IMapEvents3_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IMapSurroundEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IMapSurroundEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class INAContextEvents_EventProvider
    {
        /// <summary>
        /// Cleanup again, with INAContextEvents_SinkHelper as the cast target. Any exception from
        /// the teardown propagates to this method's caller, because there is no catch here.
        /// </summary>
        private void Cleanup()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((INAContextEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class INetworkLoaderProgress_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((INetworkLoaderProgress_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IObjectClassSchemaEvents_EventProvider
    {
        private void Cleanup()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IObjectClassSchemaEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IOperationProgress_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IOperationProgress_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IRasterDataManagementEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IRasterDataManagementEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IRasterStatus_EventProvider
    {
        /// <summary>
        /// The raster status providers here and below, through IRasterStatusEvent2, are four
        /// separate classes. Each one tears down only the fields of its own instance.
        /// </summary>
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IRasterStatus_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IRasterStatus2_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IRasterStatus2_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IRasterStatusEvent_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IRasterStatusEvent_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IRasterStatusEvent2_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IRasterStatusEvent2_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IRealTimeFeedManagerEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IRealTimeFeedManagerEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IRelationshipClassEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IRelationshipClassEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IRepairConnectivityProgressEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IRepairConnectivityProgressEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IReplicaProgress_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IReplicaProgress_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class ISceneGraphEvents_EventProvider
    {
        /// <summary>
        /// Tears down ISceneGraphEvents_EventProvider only. The ISceneGraphEventsDisp provider
        /// below keeps a separate connection point and list, and needs its own call.
        /// </summary>
        private void Cleanup()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISceneGraphEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class ISceneGraphEventsDisp_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISceneGraphEventsDisp_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class ISceneRendererEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISceneRendererEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class ITOCControlEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ITOCControlEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IToolbarControlEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IToolbarControlEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class ITopologyClassEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ITopologyClassEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class ITransformEvents_EventProvider
    {
        /// <summary>
        /// Unlike the destructors below, this call is not wrapped in a try. A failed Unadvise or
        /// cast surfaces to whoever calls Cleanup, and the lock is still released.
        /// </summary>
        private void Cleanup()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ITransformEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IWMSClientEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IWMSClientEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IWorkspaceEditEvents_EventProvider
    {
        private void Finalize()
        {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IWorkspaceEditEvents_SinkHelper)sinkHelper).m_dwCookie);
        }
    }

    partial class IActiveViewEvents_EventProvider
    {
        /// <summary>
        /// The garbage collector calls this destructor on its finalizer thread once the provider is
        /// unreachable. It takes the provider lock there like any other caller of Run.
        /// </summary>
        ~IActiveViewEvents_EventProvider()
        {
            // An exception escaping a finalizer ends the process, so any failure from the cast,
            // Unadvise or ReleaseComObject is swallowed here. Whatever the teardown had not yet
            // cleared is left as it was.
            try
            {
                EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IActiveViewEvents_SinkHelper)sinkHelper).m_dwCookie);
            }
            catch (System.Exception)
            {
            }
        }
    }

    partial class IMapFrameEvents_EventProvider
    {
        /// <summary>
        /// The same guarded teardown as the IActiveViewEvents destructor, with
        /// IMapFrameEvents_SinkHelper as the cookie cast.
        /// </summary>
        ~IMapFrameEvents_EventProvider()
        {
            try
            {
                EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IMapFrameEvents_SinkHelper)sinkHelper).m_dwCookie);
            }
            catch (System.Exception)
            {
            }
        }
    }

    partial class IComPropertySheetEvents_EventProvider
    {
        /// <summary>
        /// The cast targets IComPropertySheetEvents_SinkHelper. If the connection point was already
        /// nulled by an earlier teardown, Run returns at its null check and this destructor does
        /// nothing.
        /// </summary>
        ~IComPropertySheetEvents_EventProvider()
        {
            try
            {
                EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IComPropertySheetEvents_SinkHelper)sinkHelper).m_dwCookie);
            }
            catch (System.Exception)
            {
            }
        }
    }

    partial class IPageLayoutControlEvents_EventProvider
    {
        /// <summary>
        /// This is the last guarded destructor. It runs the same sequence with
        /// IPageLayoutControlEvents_SinkHelper, and any exception is swallowed for the same reason
        /// as in the ones above.
        /// </summary>
        ~IPageLayoutControlEvents_EventProvider()
        {
            try
            {
                EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IPageLayoutControlEvents_SinkHelper)sinkHelper).m_dwCookie);
            }
            catch (System.Exception)
            {
            }
        }
    }
}
