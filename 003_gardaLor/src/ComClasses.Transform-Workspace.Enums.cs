/*
 * Declares managed wrappers for COM event-listener objects, plus the integer enums that go with
 * them. Each listener class is marked ComImport with a Guid, so constructing one asks COM for the
 * matching coclass. Every method is extern with InternalCall, so the runtime supplies the bodies
 * and no managed logic runs in this file. The add_ and remove_ pairs are the accessors behind the
 * events of the _Event interface each class implements, so += and -= on those events land in them.
 * The enum members carry fixed numbers that must match the values exchanged with the COM side.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace gardaLor
{

    // *********************************************************************
    // EventListener Class: TransformEventsListenerClass      
    // Guid: 40EB9930-B677-4D28-9F54-9CC9622BE9D1
    // ProgId: ESRI.ArcGIS.Display.ITransformEvents                  
    // *********************************************************************
    [ComImport(), Guid("40EB9930-B677-4D28-9F54-9CC9622BE9D1")]
    [ComSourceInterfaces("ESRI.ArcGIS.Display.ITransformEvents, ESRI.ArcGIS.Display, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class TransformEventsListenerClass : TransformEventsListener, IEventListenerHelper, ITransformEvents_Event
    {
        /// <summary>
        /// Startup receives a raw pointer rather than an object reference. The marshaler does no
        /// reference counting on an IntPtr, so the caller must keep whatever it points to alive for
        /// as long as the listener may use it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes nothing and returns nothing. A failure on the COM side can reach managed
        /// code only as an exception raised by the interop layer, such as a COMException carrying
        /// the HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// unkSource is marshaled as a bare IUnknown, so any COM object can be passed whatever its
        /// managed type. uid is marshaled as an interface pointer. A managed object with no COM
        /// identity cannot make it through either conversion.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In][MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents takes no arguments, so whatever it undoes must be state kept inside the
        /// listener object, not something the caller names again.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// C# code reaches this through ITransformEvents_Event, for example listener.BoundsUpdated
        /// += handler. The delegate type fixes the handler signature, so a handler with a different
        /// signature is rejected at compile time instead of failing at run time.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_BoundsUpdated(ITransformEvents_BoundsUpdatedEventHandler value);
        /// <summary>
        /// This is the -= side of BoundsUpdated. Pass the same delegate that was given to
        /// add_BoundsUpdated.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_BoundsUpdated(ITransformEvents_BoundsUpdatedEventHandler value);
        /// <summary>
        /// The pairs from here to the end of the class repeat the same add/remove pattern for the
        /// other events. That gives six events on this listener in all, each with its own delegate
        /// type: BoundsUpdated, VisibleBoundsUpdated, DeviceFrameUpdated, ResolutionUpdated,
        /// RotationUpdated and UnitsUpdated.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_VisibleBoundsUpdated(ITransformEvents_VisibleBoundsUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_VisibleBoundsUpdated(ITransformEvents_VisibleBoundsUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_DeviceFrameUpdated(ITransformEvents_DeviceFrameUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_DeviceFrameUpdated(ITransformEvents_DeviceFrameUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ResolutionUpdated(ITransformEvents_ResolutionUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ResolutionUpdated(ITransformEvents_ResolutionUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_RotationUpdated(ITransformEvents_RotationUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_RotationUpdated(ITransformEvents_RotationUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_UnitsUpdated(ITransformEvents_UnitsUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_UnitsUpdated(ITransformEvents_UnitsUpdatedEventHandler value);
    }

    // *********************************************************************
    // EventListener Class: TopologyClassEventsListenerClass      
    // Guid: D9C56CBF-C978-47BA-978B-BD2BF38A6C7D
    // ProgId: ESRI.ArcGIS.Geodatabase.ITopologyClassEvents                  
    // *********************************************************************
    [ComImport(), Guid("D9C56CBF-C978-47BA-978B-BD2BF38A6C7D")]
    [ComSourceInterfaces("ESRI.ArcGIS.Geodatabase.ITopologyClassEvents, ESRI.ArcGIS.Geodatabase, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class TopologyClassEventsListenerClass : TopologyClassEventsListener, IEventListenerHelper, ITopologyClassEvents_Event
    {
        /// <summary>
        /// All seven listener classes in this file declare these same four methods with identical
        /// signatures, and all of them implement IEventListenerHelper. Code that starts or stops
        /// listeners can therefore treat them alike and vary only the concrete class it creates.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// Like every AdviseEvents here, the source arrives as IUnknown and the UID as an
        /// interface. The marshaler does not check that the source actually raises topology-class
        /// events.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In][MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// OnValidate is the only event this class exposes, so this single add/remove pair is its
        /// whole event surface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnValidate(ITopologyClassEvents_OnValidateEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnValidate(ITopologyClassEvents_OnValidateEventHandler value);
    }

    // *********************************************************************
    // EventListener Class: VersionEventsListenerClass      
    // Guid: F52CCB7E-14BF-4A81-99DF-E68D79800A63
    // ProgId: ESRI.ArcGIS.Geodatabase.IVersionEvents                  
    // *********************************************************************
    [ComImport(), Guid("F52CCB7E-14BF-4A81-99DF-E68D79800A63")]
    [ComSourceInterfaces("ESRI.ArcGIS.Geodatabase.IVersionEvents, ESRI.ArcGIS.Geodatabase, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class VersionEventsListenerClass : VersionEventsListener, IEventListenerHelper, IVersionEvents_Event
    {
        /// <summary>
        /// This class declares only the four lifecycle methods. Unlike every other listener in the
        /// file, it has no add_ or remove_ accessors in its body.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In][MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
    }

    // *********************************************************************
    // EventListener Class: VersionEvents2ListenerClass      
    // Guid: BAD11492-6FBE-4760-8844-846444CE2425
    // ProgId: ESRI.ArcGIS.Geodatabase.IVersionEvents2                  
    // *********************************************************************
    [ComImport(), Guid("BAD11492-6FBE-4760-8844-846444CE2425")]
    [ComSourceInterfaces("ESRI.ArcGIS.Geodatabase.IVersionEvents2, ESRI.ArcGIS.Geodatabase, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class VersionEvents2ListenerClass : VersionEvents2Listener, IEventListenerHelper, IVersionEvents2_Event
    {
        /// <summary>
        /// This is a separate COM class with its own Guid, distinct from the listener above. A
        /// handler added to an instance of one class is attached to that instance only, not to the
        /// other class.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In][MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// Four events follow, each with an add_/remove_ pair: OnArchiveUpdated, OnBeginReconcile,
        /// OnPost and OnDeleteVersion.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnArchiveUpdated(IVersionEvents2_OnArchiveUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnArchiveUpdated(IVersionEvents2_OnArchiveUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnBeginReconcile(IVersionEvents2_OnBeginReconcileEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnBeginReconcile(IVersionEvents2_OnBeginReconcileEventHandler value);
        /// <summary>
        /// The OnPost accessors use their own delegate type, IVersionEvents2_OnPostEventHandler, so
        /// a handler written for another event of this interface cannot be attached here unless its
        /// signature matches.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnPost(IVersionEvents2_OnPostEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnPost(IVersionEvents2_OnPostEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDeleteVersion(IVersionEvents2_OnDeleteVersionEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDeleteVersion(IVersionEvents2_OnDeleteVersionEventHandler value);
    }

    // *********************************************************************
    // EventListener Class: WMSClientEventsListenerClass      
    // Guid: 51173311-C9FA-41E4-836E-449B0F2D45C0
    // ProgId: ESRI.ArcGIS.GISClient.IWMSClientEvents                  
    // *********************************************************************
    [ComImport(), Guid("51173311-C9FA-41E4-836E-449B0F2D45C0")]
    [ComSourceInterfaces("ESRI.ArcGIS.GISClient.IWMSClientEvents, ESRI.ArcGIS.GISClient, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class WMSClientEventsListenerClass : WMSClientEventsListener, IEventListenerHelper, IWMSClientEvents_Event
    {
        /// <summary>
        /// The WMS client listener follows the same shape as the others: four lifecycle methods,
        /// then event accessors.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In][MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// There are two events here, WMSRequest and WMSException, each with an add_/remove_ pair.
        /// Subscribing to one does not subscribe to the other.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_WMSRequest(IWMSClientEvents_WMSRequestEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_WMSRequest(IWMSClientEvents_WMSRequestEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_WMSException(IWMSClientEvents_WMSExceptionEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_WMSException(IWMSClientEvents_WMSExceptionEventHandler value);
    }

    // *********************************************************************
    // EventListener Class: WorkspaceEditEventsListenerClass      
    // Guid: 58D26720-2EA3-498F-8078-E63F180414FB
    // ProgId: ESRI.ArcGIS.Geodatabase.IWorkspaceEditEvents                  
    // *********************************************************************
    [ComImport(), Guid("58D26720-2EA3-498F-8078-E63F180414FB")]
    [ComSourceInterfaces("ESRI.ArcGIS.Geodatabase.IWorkspaceEditEvents, ESRI.ArcGIS.Geodatabase, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class WorkspaceEditEventsListenerClass : WorkspaceEditEventsListener, IEventListenerHelper, IWorkspaceEditEvents_Event
    {
        /// <summary>
        /// This listener carries the largest event set in the file. It has seven events, so
        /// fourteen accessors follow the lifecycle methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In][MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// OnStartEditing and OnStopEditing form the outer pair. The five pairs after them cover
        /// single edit operations: start, abort, stop, undo and redo.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnStartEditing(IWorkspaceEditEvents_OnStartEditingEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnStartEditing(IWorkspaceEditEvents_OnStartEditingEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnStopEditing(IWorkspaceEditEvents_OnStopEditingEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnStopEditing(IWorkspaceEditEvents_OnStopEditingEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnStartEditOperation(IWorkspaceEditEvents_OnStartEditOperationEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnStartEditOperation(IWorkspaceEditEvents_OnStartEditOperationEventHandler value);
        /// <summary>
        /// The abort accessors sit between start and stop in declaration order. Declaration order
        /// here has no effect on when the events fire.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnAbortEditOperation(IWorkspaceEditEvents_OnAbortEditOperationEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnAbortEditOperation(IWorkspaceEditEvents_OnAbortEditOperationEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnStopEditOperation(IWorkspaceEditEvents_OnStopEditOperationEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnStopEditOperation(IWorkspaceEditEvents_OnStopEditOperationEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnUndoEditOperation(IWorkspaceEditEvents_OnUndoEditOperationEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnUndoEditOperation(IWorkspaceEditEvents_OnUndoEditOperationEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnRedoEditOperation(IWorkspaceEditEvents_OnRedoEditOperationEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnRedoEditOperation(IWorkspaceEditEvents_OnRedoEditOperationEventHandler value);
    }

    // *********************************************************************
    // EventListener Class: WorkspaceEventsListenerClass      
    // Guid: 2D7514BA-8CE7-4EB5-9D08-8F0724FFCCFA
    // ProgId: ESRI.ArcGIS.Geodatabase.IWorkspaceEvents                  
    // *********************************************************************
    [ComImport(), Guid("2D7514BA-8CE7-4EB5-9D08-8F0724FFCCFA")]
    [ComSourceInterfaces("ESRI.ArcGIS.Geodatabase.IWorkspaceEvents, ESRI.ArcGIS.Geodatabase, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class WorkspaceEventsListenerClass : WorkspaceEventsListener, IEventListenerHelper, IWorkspaceEvents_Event
    {
        /// <summary>
        /// The workspace listener exposes three dataset events: create, rename and delete.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In][MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// Each dataset event has its own delegate type, so handlers for create, rename and delete
        /// cannot be swapped between events unless their signatures match.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnCreateDataset(IWorkspaceEvents_OnCreateDatasetEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnCreateDataset(IWorkspaceEvents_OnCreateDatasetEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnRenameDataset(IWorkspaceEvents_OnRenameDatasetEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnRenameDataset(IWorkspaceEvents_OnRenameDatasetEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDeleteDataset(IWorkspaceEvents_OnDeleteDatasetEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDeleteDataset(IWorkspaceEvents_OnDeleteDatasetEventHandler value);
    }

    // Constants for enum esriCodeConverterStatus

    public enum esriCodeConverterStatus
    {
        /// <summary>
        /// The members are numbered 0 to 2 and carry the values exchanged with COM, so renumbering
        /// or reordering them changes their meaning. An int outside that range still casts to this
        /// enum without error and matches no member, so a switch over it needs a default branch.
        /// </summary>
        esriCCSSuccess = 0,
        esriCCSWarnings = 1,
        esriCCSFailed = 2,
    }

    // Constants for enum esriDevelopmentLanguage

    public enum esriDevelopmentLanguage
    {
        /// <summary>
        /// The values run contiguously from 0 to 6. Code that stores or compares them as raw ints,
        /// for example 5 for esriDLCSharp, depends on this exact numbering.
        /// </summary>
        esriDLVB6 = 0,
        esriDLVBA = 1,
        esriDLCpp = 2,
        esriDLJava = 3,
        esriDLDelphi = 4,
        esriDLCSharp = 5,
        esriDLVBNet = 6,
    }

    // Constants for enum esriDocumentHelperElementTypes
    [Guid("390ED9B8-D759-44BF-B8AB-3697D45FEC84")]

    public enum esriDocumentHelperElementTypes
    {
        /// <summary>
        /// There are six contiguous members, 0 to 5. Because no member is marked with the Flags
        /// attribute, the values are single choices rather than bits to combine. For example, 1 | 2
        /// gives 3, which reads as esriDHETCreated and not as Type plus Size.
        /// </summary>
        esriDHETName = 0,
        esriDHETType = 1,
        esriDHETSize = 2,
        esriDHETCreated = 3,
        esriDHETModified = 4,
        esriDHETAccessed = 5,
    }

    // Constants for enum esriDocumentHelperObjectTypes
    [Guid("00CC7915-460A-4277-895B-DB449F1761CF")]

    public enum esriDocumentHelperObjectTypes
    {
        /// <summary>
        /// These members use 0 to 5. Values 4 and 5, SafePageLayout and PageLayoutNewMap, have no
        /// counterpart in the replacement enum below.
        /// </summary>
        esriDHOTStyleGallery = 0,
        esriDHOTPreview = 1,
        esriDHOTPageLayout = 2,
        esriDHOTMap = 3,
        esriDHOTSafePageLayout = 4,
        esriDHOTPageLayoutNewMap = 5,
    }

    // Constants for enum esriDocumentHelperReplacementObjectTypes
    [Guid("B077238E-A389-4EE0-8995-C148BAC1CB59")]

    public enum esriDocumentHelperReplacementObjectTypes
    {
        /// <summary>
        /// This enum shares the numbers 0 to 3 with esriDocumentHelperObjectTypes. Casting
        /// esriDHROTMap (3) to that enum gives esriDHOTMap (3), so the meaning survives. Casting
        /// esriDHOTSafePageLayout (4) the other way yields a value that matches no member here.
        /// </summary>
        esriDHROTStyleGallery = 0,
        esriDHROTPreview = 1,
        esriDHROTPageLayout = 2,
        esriDHROTMap = 3,
    }

    // Constants for enum esriElementUpdateTypes
    [Guid("6C735D8F-3093-44FA-960F-3623E3B977DE")]

    public enum esriElementUpdateTypes
    {
        /// <summary>
        /// This enum also keeps StyleGallery 0, Preview 1, PageLayout 2 and Map 3. Its values 4 and
        /// 5 mean VBAProject and UIControls, not SafePageLayout and PageLayoutNewMap as in
        /// esriDocumentHelperObjectTypes. A numeric cast between these two enums therefore maps 4
        /// and 5 to unrelated members.
        /// </summary>
        esriEUTStyleGallery = 0,
        esriEUTPreview = 1,
        esriEUTPageLayout = 2,
        esriEUTMap = 3,
        /// <summary>
        /// Value 4 here is esriEUTVBAProject. Code that takes 4 from the document-helper object
        /// enum and casts it to this type would silently get this member.
        /// </summary>
        esriEUTVBAProject = 4,
        esriEUTUIControls = 5,
    }
}
