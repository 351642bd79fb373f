/*
 * Declares managed COM interop types for the ArcGIS libraries: creatable coclass wrappers,
 * event-listener coclasses, two interfaces called through their vtables, and delegate types for
 * event handlers. Each class is bound to its COM object by its Guid attribute, so creating it with
 * new creates that COM object. Every member is extern with InternalCall, so it has no managed body
 * and each call goes to the COM object. Every listener class has the same four
 * IEventListenerHelper methods for managing the connection to an event source, and most also have
 * add_/remove_ pairs that attach or detach handlers of the matching delegate types. The delegates
 * are hidden from COM, and each IARControlEvents delegate mirrors the IARControlEventsHelper
 * method of the same name parameter for parameter.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace gardaLor
{
    /// <summary>
    /// Creatable wrapper for the raster-status listener coclass. The ComSourceInterfaces string
    /// names the source interface as an assembly-qualified type, and the attribute's string form
    /// separates entries with null characters, so the trailing nulls end the list. Because
    /// IEventListenerHelper and IERasterStatus_Event are implemented on the same class, one object
    /// both manages the connection and holds the subscriptions.
    /// </summary>
    [ComImport()]
    [Guid("5E2E19C7-9602-413D-8BD9-5E72A9A10221")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("ESRI.ArcGIS.DataSourcesRaster.IERasterStatus, ESRI.ArcGIS.DataSourcesRaster, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class ERasterStatusListenerClass : ERasterStatusListener, IEventListenerHelper, IERasterStatus_Event
    {
        /// <summary>
        /// The event interface arrives as a raw IntPtr, so the runtime passes the pointer through
        /// unchanged and does no interface marshaling or reference counting on it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// The source goes over as a plain IUnknown, so any COM object can be passed without a
        /// cast, while the UID travels as its own COM interface. Both are [In] only, so nothing is
        /// copied back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([MarshalAs(UnmanagedType.IUnknown)][In] object unkSource, [MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// Takes no argument, so it cannot name a source; what it disconnects is whatever
        /// connection the listener object itself holds.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// Each add_/remove_ pair is the accessor pair for one event: add_ attaches a handler of
        /// the matching delegate type and remove_ detaches it. Both calls go straight to the COM
        /// object rather than to a managed delegate field.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_UpdateTaskName(IERasterStatus_UpdateTaskNameEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_UpdateTaskName(IERasterStatus_UpdateTaskNameEventHandler value);
        /// <summary>
        /// QueryCancel and ResetCancel are separate subscriptions with separate delegate types, so
        /// a caller that wants both must call both add_ methods and later both remove_ methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_QueryCancel(IERasterStatus_QueryCancelEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_QueryCancel(IERasterStatus_QueryCancelEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_UpdateTaskStatus(IERasterStatus_UpdateTaskStatusEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_UpdateTaskStatus(IERasterStatus_UpdateTaskStatusEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ResetCancel(IERasterStatus_ResetCancelEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ResetCancel(IERasterStatus_ResetCancelEventHandler value);
    }

    /// <summary>
    /// Creatable wrapper for an error dialog coclass. With ClassInterfaceType.None no class
    /// interface is generated, so the members declared here are dispatched through the implemented
    /// interfaces to the COM object.
    /// </summary>
    [ComImport()]
    [Guid("40ACCBDA-720A-4B17-980B-B173F791958E")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class ErrorDialogClass : IErrorDialog, ErrorDialog
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Hide();
        /// <summary>
        /// The text is marshaled as a BSTR for the duration of the call, and a null string goes
        /// over as a null BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AppendErrorText([MarshalAs(UnmanagedType.BStr)] string ErrorText);
        /// <summary>
        /// Both accessors are extern and InternalCall, so each read or write of Visible is a
        /// separate call into the COM object; no managed field caches the value.
        /// </summary>
        public virtual extern bool Visible
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
    }

    /// <summary>
    /// Wrapper whose only member is Show. It declares no ComSourceInterfaces, so it exposes no
    /// events to subscribe to.
    /// </summary>
    [Guid("672FB3AA-C6DE-44E0-B767-C53D33EF9879")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class ErrorMessageClass : IErrorMessageBox, ErrorMessage
    {
        /// <summary>
        /// With no MarshalAs, the bool argument uses the COM default, VARIANT_BOOL, so true goes
        /// over as -1 and false as 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Show(bool Show);
    }


    /// <summary>
    /// Listener with a single event, FeatureLayerSelectionChanged, in addition to the four
    /// connection methods shared by every listener class in this file.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("641E5963-0A0F-4E20-B251-41727A1BA17C")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("ESRI.ArcGIS.Carto.IFeatureLayerSelectionEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class FeatureLayerSelectionEventsListenerClass : FeatureLayerSelectionEventsListener, IEventListenerHelper, IFeatureLayerSelectionEvents_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        /// <summary>
        /// Shutdown has no argument, so it acts on whatever state Startup and AdviseEvents left in
        /// this listener object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([MarshalAs(UnmanagedType.IUnknown)][In] object unkSource, [MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_FeatureLayerSelectionChanged(IFeatureLayerSelectionEvents_FeatureLayerSelectionChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_FeatureLayerSelectionChanged(IFeatureLayerSelectionEvents_FeatureLayerSelectionChangedEventHandler value);
    }

    /// <summary>
    /// Progress listener with one event, Step. Its attributes are listed in a different order from
    /// the other classes, which has no effect because attribute order carries no meaning.
    /// </summary>
    [ComImport()]
    [Guid("5E26C0B3-AF56-40A9-AB35-0C6E49A73C42")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComSourceInterfaces("ESRI.ArcGIS.Geodatabase.IFeatureProgress, ESRI.ArcGIS.Geodatabase, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [ClassInterface(ClassInterfaceType.None)]
    public class FeatureProgressListenerClass : FeatureProgressListener, IEventListenerHelper, IFeatureProgress_Event
    {
        /// <summary>
        /// Same contract as the other listeners' Startup: a raw pointer is passed without
        /// marshaling.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([MarshalAs(UnmanagedType.IUnknown)][In] object unkSource, [MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_Step(IFeatureProgress_StepEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_Step(IFeatureProgress_StepEventHandler value);
    }

    /// <summary>
    /// Creatable helper coclass with three members. It declares no event source interface, so it
    /// only answers calls.
    /// </summary>
    [ComImport()]
    [Guid("75AE56C3-A345-41FF-8E66-347EC3C5774D")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class GUIDHelperClass : IGUIDHelper, GUIDHelper
    {
        /// <summary>
        /// The result comes back as a BSTR. The marshaler turns it into a managed string and frees
        /// the native copy, so the caller has nothing to release.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GUIDString();
        /// <summary>
        /// Both strings are [In] BSTRs. catID is given as a string, which is the same form
        /// RemoveComponentCategoryByString takes, so one string identifies the category in both
        /// calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CreateComponentCategoryByString([MarshalAs(UnmanagedType.BStr)][In] string Name, [MarshalAs(UnmanagedType.BStr)][In] string catID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveComponentCategoryByString([MarshalAs(UnmanagedType.BStr)][In] string catID);
    }


    /// <summary>
    /// Listener for two events, GeoReferenceModified and GeoReferenceReset, each with its own
    /// add_/remove_ pair and delegate type.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("ESRI.ArcGIS.Carto.IGeoReferenceEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [Guid("551E7E0F-D66D-42CE-B235-4B2054FF2D52")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GeoReferenceEventsListenerClass : GeoReferenceEventsListener, IEventListenerHelper, IGeoReferenceEvents_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([MarshalAs(UnmanagedType.IUnknown)][In] object unkSource, [MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_GeoReferenceModified(IGeoReferenceEvents_GeoReferenceModifiedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_GeoReferenceModified(IGeoReferenceEvents_GeoReferenceModifiedEventHandler value);
        /// <summary>
        /// Removing a GeoReferenceModified handler does not touch this subscription; each event is
        /// detached on its own.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_GeoReferenceReset(IGeoReferenceEvents_GeoReferenceResetEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_GeoReferenceReset(IGeoReferenceEvents_GeoReferenceResetEventHandler value);
    }


    /// <summary>
    /// Its members here are the four connection methods of IEventListenerHelper, called the same
    /// way as in the other listener classes.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    [Guid("A9C46DCB-3891-48D2-889E-2DE0AEB148BD")]
    [ComSourceInterfaces("ESRI.ArcGIS.Controls.IGlobeControlEvents, ESRI.ArcGIS.Controls, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GlobeControlEventsListenerClass : GlobeControlEventsListener, IEventListenerHelper, IGlobeControlEvents_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([MarshalAs(UnmanagedType.IUnknown)][In] object unkSource, [MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
    }


    /// <summary>
    /// The largest listener here, with ten events and twenty accessor methods. It follows the same
    /// connection contract as the smaller listeners.
    /// </summary>
    [ComSourceInterfaces("ESRI.ArcGIS.GlobeCore.IGlobeDisplayEvents, ESRI.ArcGIS.GlobeCore, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [ComImport()]
    [Guid("6DF72B99-6EEE-41E8-B67C-8D9EB2EFD27B")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class GlobeDisplayEventsListenerClass : GlobeDisplayEventsListener, IEventListenerHelper, IGlobeDisplayEvents_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([MarshalAs(UnmanagedType.IUnknown)][In] object unkSource, [MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ActiveViewerChanged(IGlobeDisplayEvents_ActiveViewerChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ActiveViewerChanged(IGlobeDisplayEvents_ActiveViewerChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ViewerAdded(IGlobeDisplayEvents_ViewerAddedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ViewerAdded(IGlobeDisplayEvents_ViewerAddedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ViewerRemoved(IGlobeDisplayEvents_ViewerRemovedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ViewerRemoved(IGlobeDisplayEvents_ViewerRemovedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_InteractionStopped(IGlobeDisplayEvents_InteractionStoppedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_InteractionStopped(IGlobeDisplayEvents_InteractionStoppedEventHandler value);
        /// <summary>
        /// BatchTileGenerationStarted and BatchTileGenerationStopped are independent subscriptions.
        /// A handler added for one is not removed by calling remove_ for the other.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_BatchTileGenerationStarted(IGlobeDisplayEvents_BatchTileGenerationStartedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_BatchTileGenerationStarted(IGlobeDisplayEvents_BatchTileGenerationStartedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_BatchTileGenerationStopped(IGlobeDisplayEvents_BatchTileGenerationStoppedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_BatchTileGenerationStopped(IGlobeDisplayEvents_BatchTileGenerationStoppedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_BeforeDraw(IGlobeDisplayEvents_BeforeDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_BeforeDraw(IGlobeDisplayEvents_BeforeDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_AfterDraw(IGlobeDisplayEvents_AfterDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_AfterDraw(IGlobeDisplayEvents_AfterDrawEventHandler value);
        /// <summary>
        /// VectorOverflow and TileOverflow have distinct delegate types, so one handler method
        /// needs a matching delegate instance for each event it listens to.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_VectorOverflow(IGlobeDisplayEvents_VectorOverflowEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_VectorOverflow(IGlobeDisplayEvents_VectorOverflowEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_TileOverflow(IGlobeDisplayEvents_TileOverflowEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_TileOverflow(IGlobeDisplayEvents_TileOverflowEventHandler value);
    }


    /// <summary>
    /// Listener for five graphics-container events, covering single and bulk additions, single and
    /// total deletions, and updates, each with its own accessor pair.
    /// </summary>
    [ComImport()]
    [Guid("8C6277BE-6C13-44F9-A9B0-AC9E397C9F8B")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("ESRI.ArcGIS.Carto.IGraphicsContainerEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class GraphicsContainerEventsListenerClass : GraphicsContainerEventsListener, IEventListenerHelper, IGraphicsContainerEvents_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([MarshalAs(UnmanagedType.IUnknown)][In] object unkSource, [MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ElementAdded(IGraphicsContainerEvents_ElementAddedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ElementAdded(IGraphicsContainerEvents_ElementAddedEventHandler value);
        /// <summary>
        /// ElementsAdded has its own delegate type, separate from ElementAdded's, so a delegate
        /// built for the single-element event cannot be passed here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ElementsAdded(IGraphicsContainerEvents_ElementsAddedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ElementsAdded(IGraphicsContainerEvents_ElementsAddedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ElementDeleted(IGraphicsContainerEvents_ElementDeletedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ElementDeleted(IGraphicsContainerEvents_ElementDeletedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_AllElementsDeleted(IGraphicsContainerEvents_AllElementsDeletedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_AllElementsDeleted(IGraphicsContainerEvents_AllElementsDeletedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ElementUpdated(IGraphicsContainerEvents_ElementUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ElementUpdated(IGraphicsContainerEvents_ElementUpdatedEventHandler value);
    }


    /// <summary>
    /// InterfaceIsIUnknown means calls go through the vtable in declaration order with no
    /// IDispatch. Reordering or inserting methods would shift every later slot and call the wrong
    /// native method.
    /// </summary>
    [Guid("C01BBCD1-410F-46D0-A0A1-475E49ABCA2B")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IARControlEventsHelper
    {
        /// <summary>
        /// PreserveSig keeps the managed signature identical to the native one, so no HRESULT is
        /// checked and a failure in the COM object does not become a managed exception. The four
        /// arguments are 32-bit integers passed by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnMouseDown([In] Int32 button, [In] Int32 shift, [In] Int32 x, [In] Int32 y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnBeforeScreenDraw();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnAfterScreenDraw();
        /// <summary>
        /// The document name arrives as an [In] BSTR and is only read, so changes made to it are
        /// not passed back.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnDocumentLoaded([MarshalAs(UnmanagedType.BStr)][In] string sDocument);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnDocumentUnloaded();
        /// <summary>
        /// The new map is marshaled as a typed COM interface, whereas OnCurrentViewChanged below
        /// takes its view as IDispatch, so that argument arrives as a late-bound object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnFocusARMapChanged([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.PublisherControls.ARMap pNewFocusMap);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnCurrentViewChanged([MarshalAs(UnmanagedType.IDispatch)][In] object pNewCurrentView);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnMouseUp([In] Int32 button, [In] Int32 shift, [In] Int32 x, [In] Int32 y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnMouseMove([In] Int32 button, [In] Int32 shift, [In] Int32 x, [In] Int32 y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnDoubleClick([In] Int32 button, [In] Int32 shift, [In] Int32 x, [In] Int32 y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnKeyDown([In] Int32 keyCode, [In] Int32 shift);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnKeyUp([In] Int32 keyCode, [In] Int32 shift);
        /// <summary>
        /// OnCurrentToolMessage is the one method of this interface that has no IARControlEvents
        /// delegate of the same name.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnCurrentToolMessage([MarshalAs(UnmanagedType.BStr)][In] string sMessage);
        /// <summary>
        /// data is marshaled as a VARIANT, so it can carry any value the source puts in it.
        /// suppressAction is by ref with [In][Out], so the value the callee leaves in it is copied
        /// back to the caller after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnAction([In] ESRI.ArcGIS.PublisherControls.esriARAction action, [MarshalAs(UnmanagedType.Struct)][In] object data, [In][Out] ref bool suppressAction);
    }


    /// <summary>
    /// Mirrors OnAction. Because suppressAction is passed by ref, when several handlers are chained
    /// each one sees the value the previous handler left, and the invoker reads the value the last
    /// handler left.
    /// </summary>
    [ComVisible(false)]
    public delegate void IARControlEvents_OnActionEventHandler([In] ESRI.ArcGIS.PublisherControls.esriARAction action, [MarshalAs(UnmanagedType.Struct)][In] object data, [In][Out] ref bool suppressAction);


    /// <summary>
    /// The draw notifications carry no arguments, so a handler learns only that the event fired.
    /// </summary>
    [ComVisible(false)]
    public delegate void IARControlEvents_OnAfterScreenDrawEventHandler();


    [ComVisible(false)]
    public delegate void IARControlEvents_OnBeforeScreenDrawEventHandler();


    /// <summary>
    /// The view arrives as an IDispatch object, so handlers must cast or use late binding to reach
    /// its members.
    /// </summary>
    [ComVisible(false)]
    public delegate void IARControlEvents_OnCurrentViewChangedEventHandler([MarshalAs(UnmanagedType.IDispatch)][In] object pNewCurrentView);


    /// <summary>
    /// The document name is marshaled from a BSTR to a managed string before the handler runs.
    /// </summary>
    [ComVisible(false)]
    public delegate void IARControlEvents_OnDocumentLoadedEventHandler([MarshalAs(UnmanagedType.BStr)][In] string sDocument);


    [ComVisible(false)]
    public delegate void IARControlEvents_OnDocumentUnloadedEventHandler();


    /// <summary>
    /// button and shift arrive as raw ints. No enum is declared for them, so handlers decode their
    /// values themselves.
    /// </summary>
    [ComVisible(false)]
    public delegate void IARControlEvents_OnDoubleClickEventHandler([In] int button, [In] int shift, [In] int x, [In] int y);


    /// <summary>
    /// Unlike the view-changed delegate, the new map is typed as an interface, so handlers get
    /// early-bound access.
    /// </summary>
    [ComVisible(false)]
    public delegate void IARControlEvents_OnFocusARMapChangedEventHandler([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.PublisherControls.ARMap pNewFocusMap);


    /// <summary>
    /// keyCode and shift are plain ints; the key-up delegate below has the same two-argument shape.
    /// </summary>
    [ComVisible(false)]
    public delegate void IARControlEvents_OnKeyDownEventHandler([In] int keyCode, [In] int shift);


    [ComVisible(false)]
    public delegate void IARControlEvents_OnKeyUpEventHandler([In] int keyCode, [In] int shift);


    /// <summary>
    /// The four-argument shape is shared with mouse-move, mouse-up and double-click, but each is
    /// its own delegate type and they are not interchangeable.
    /// </summary>
    [ComVisible(false)]
    public delegate void IARControlEvents_OnMouseDownEventHandler([In] int button, [In] int shift, [In] int x, [In] int y);


    [ComVisible(false)]
    public delegate void IARControlEvents_OnMouseMoveEventHandler([In] int button, [In] int shift, [In] int x, [In] int y);

    [ComVisible(false)]
    public delegate void IARControlEvents_OnMouseUpEventHandler([In] int button, [In] int shift, [In] int x, [In] int y);

    /// <summary>
    /// phase is typed as the Carto view draw phase, while AfterItemDraw below uses the esriSystem
    /// draw phase, so a value of one enum cannot be passed as the other without a cast.
    /// </summary>
    [ComVisible(false)]
    public delegate void IActiveViewEvents_AfterDrawEventHandler([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Display.IDisplay Display, [In] ESRI.ArcGIS.Carto.esriViewDrawPhase phase);



    /// <summary>
    /// Index is a 16-bit short, so it covers -32768 to 32767.
    /// </summary>
    [ComVisible(false)]
    public delegate void IActiveViewEvents_AfterItemDrawEventHandler([In] short Index, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Display.IDisplay Display, ESRI.ArcGIS.esriSystem.esriDrawPhase phase);


    /// <summary>
    /// The contents, focus-map, selection and spatial-reference delegates take no arguments, so
    /// handlers must query the view for details.
    /// </summary>
    [ComVisible(false)]
    public delegate void IActiveViewEvents_ContentsChangedEventHandler();


    [ComVisible(false)]
    public delegate void IActiveViewEvents_ContentsClearedEventHandler();


    [ComVisible(false)]
    public delegate void IActiveViewEvents_FocusMapChangedEventHandler();


    /// <summary>
    /// Item is marshaled as a VARIANT, so the handler receives it as an object and must check its
    /// type before use.
    /// </summary>
    [ComVisible(false)]
    public delegate void IActiveViewEvents_ItemAddedEventHandler([In][MarshalAs(UnmanagedType.Struct)] object Item);


    [ComVisible(false)]
    public delegate void IActiveViewEvents_ItemDeletedEventHandler([In][MarshalAs(UnmanagedType.Struct)] object Item);


    /// <summary>
    /// toIndex is a 32-bit int, unlike AfterItemDraw's 16-bit Index.
    /// </summary>
    [ComVisible(false)]
    public delegate void IActiveViewEvents_ItemReorderedEventHandler([In][MarshalAs(UnmanagedType.Struct)] object Item, [In] int toIndex);


    [ComVisible(false)]
    public delegate void IActiveViewEvents_SelectionChangedEventHandler();


    [ComVisible(false)]
    public delegate void IActiveViewEvents_SpatialReferenceChangedEventHandler();


    /// <summary>
    /// Carries the view, the draw phase, a VARIANT payload and an envelope, with each interface
    /// argument marshaled as its typed COM interface.
    /// </summary>
    [ComVisible(false)]
    public delegate void IActiveViewEvents_ViewRefreshedEventHandler([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Carto.IActiveView view, [In] ESRI.ArcGIS.Carto.esriViewDrawPhase phase, [In][MarshalAs(UnmanagedType.Struct)] object Data, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope envelope);


    /// <summary>
    /// Vtable-bound like the helper interface above, but without PreserveSig. A failing HRESULT
    /// from any member is therefore turned into a managed exception.
    /// </summary>
    [ComImport()]
    [Guid("FF36FAFF-C2D9-41D2-9142-E7751ECBE4F1")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IAddCommands
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddMultiCommands([MarshalAs(UnmanagedType.BStr)][In] string bsComponentCategory);
        /// <summary>
        /// AddCommand takes a category and one coclass name as BSTRs, while AddMultiCommands takes
        /// only the category.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddCommand([MarshalAs(UnmanagedType.BStr)][In] string bsComponentCategory, [MarshalAs(UnmanagedType.BStr)][In] string bsCommandCoClass);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
        /// <summary>
        /// Next has no argument and returns one BSTR, so what each call returns depends on position
        /// state kept inside the COM object. Reset is the only other parameterless member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Next();
    }


    /// <summary>
    /// Takes no arguments, so a handler learns only that the event happened.
    /// </summary>
    [ComVisible(false)]
    public delegate void IAnnotationErrorEvents_ErrorAddingElementsEventHandler();


    /// <summary>
    /// The only delegate here with a return value. When several handlers are chained, the invoker
    /// gets only the last handler's bool and the earlier results are discarded.
    /// </summary>
    [ComVisible(false)]
    public delegate bool IAnnotationErrorEvents_TooManyOverflowEventHandler([In] int numOverflow);
}
