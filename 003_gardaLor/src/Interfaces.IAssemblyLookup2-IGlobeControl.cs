#pragma warning disable 1591

namespace gardaLor
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    
    /// <summary>
    /// Interface IAssemblyLookup2
    /// </summary>
    [ComImport]
    [Guid("01CDA130-E0B6-4D2A-B00F-3AAEFFE7D684")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IAssemblyLookup2
    {
        /// <summary>
        /// The return is marshalled as a VARIANT (UnmanagedType.Struct on object) and arrives as
        /// the boxed value or array it held. sObjectName is in/out: it goes in as a BSTR, and the
        /// callee's BSTR, which may be a different one, is copied back into the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetAssemblies([In, Out, MarshalAs(UnmanagedType.BStr)] ref string sObjectName);
    }
    
    /// <summary>
    /// Delegate IBasicOverposterEvents_LabelEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IBasicOverposterEvents_LabelEventHandler([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Carto.IPlacedObject placedObject, out bool Cancel);
    
    /// <summary>
    /// Delegate IComPropertySheetEvents_OnApplyEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IComPropertySheetEvents_OnApplyEventHandler();
    
    /// <summary>
    /// Interface ICommandEnum
    /// </summary>
    [ComImport]
    [Guid("F5F8F94D-FA41-4E2C-968B-8AA2513E9747")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface ICommandEnum
    {
        /// <summary>
        /// Slots bind by position, so Reset must stay ahead of Next. Swapping the two declarations
        /// would make each call reach the other native method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
        
        /// <summary>
        /// The ICommand comes from the native out-return value. bsID comes from an out BSTR that
        /// the marshaller copies into a managed string and then frees.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ESRI.ArcGIS.SystemUI.ICommand Next([MarshalAs(UnmanagedType.BStr)] out string bsID);
    }
    
    /// <summary>
    /// Interface ICommandLineHelper
    /// </summary>
    [ComImport]
    [Guid("743BDD53-22B4-4A66-8304-8D7173F0CF06")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface ICommandLineHelper
    {
        /// <summary>
        /// A parameterized getter kept as an ordinary method with SpecialName set, so callers write
        /// get_ArgumentBySwitch(flag) as a plain method call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_ArgumentBySwitch([In, MarshalAs(UnmanagedType.BStr)] string switchFlag);
        
        /// <summary>
        /// The bool return has no MarshalAs, so the COM interop default applies: it is read as a
        /// VARIANT_BOOL from the native out-return slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        bool get_SwitchPresent([In, MarshalAs(UnmanagedType.BStr)] string switchFlag);
    }
    
    /// <summary>
    /// Interface IComponentCategoryEnum
    /// </summary>
    [ComImport]
    [Guid("50C8AD98-8ABC-4F61-B314-EF4F4052EBD7")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IComponentCategoryEnum
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
        
        /// <summary>
        /// Each call yields two strings, one as the return value and one through Name. Both are
        /// BSTRs copied into managed strings.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Next([Out, MarshalAs(UnmanagedType.BStr)] out string Name);
        
        /// <summary>
        /// Same enumeration step, but the return is a Guid struct copied by value from the native
        /// out-return, alongside the Name string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        Guid NextID([Out, MarshalAs(UnmanagedType.BStr)] out string Name);
    }
    
    /// <summary>
    /// Interface ICreationHelper
    /// </summary>
    [ComImport]
    [Guid("B8513067-48DA-4F86-A9E4-F59561C722B7")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface ICreationHelper
    {
        /// <summary>
        /// The created object comes back as a raw IUnknown wrapped by the runtime. Casting it to a
        /// needed interface performs a QueryInterface and throws InvalidCastException when that
        /// interface is not supported.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object CreateProgID([In, MarshalAs(UnmanagedType.BStr)] string bsProgID);
    }
    
    /// <summary>
    /// Delegate ICustomizeDialogEvents_OnCloseDialogEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void ICustomizeDialogEvents_OnCloseDialogEventHandler();
    
    /// <summary>
    /// Delegate ICustomizeDialogEvents_OnStartDialogEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void ICustomizeDialogEvents_OnStartDialogEventHandler();
    
    /// <summary>
    /// Delegate IDisplayEvents_DisplayFinishedEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IDisplayEvents_DisplayFinishedEventHandler([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Display.IDisplay Display);
    
    /// <summary>
    /// Delegate IDisplayEvents_DisplayInvalidatedEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IDisplayEvents_DisplayInvalidatedEventHandler([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Display.IDisplay Display, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope rect, bool erase, short cacheID);
    
    /// <summary>
    /// Delegate IDisplayEvents_DisplayScrolledEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IDisplayEvents_DisplayScrolledEventHandler([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Display.IDisplay Display, [In] int deltaX, [In] int deltaY);
    
    /// <summary>
    /// Delegate IDisplayEvents_DisplayStartedEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IDisplayEvents_DisplayStartedEventHandler([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Display.IDisplay Display);
    
    /// <summary>
    /// Interface IDocumentHelper2
    /// </summary>
    [ComImport]
    [Guid("41DE3C46-8025-4CA0-8B03-8B658AB40AC9")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IDocumentHelper2
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveAllMaps([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Carto.IMapDocument pMapDoc);
    }
    
    /// <summary>
    /// Delegate IERasterStatus_QueryCancelEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate bool IERasterStatus_QueryCancelEventHandler();
    
    /// <summary>
    /// Delegate IERasterStatus_ResetCancelEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IERasterStatus_ResetCancelEventHandler();
    
    /// <summary>
    /// Interface IErrorDialog
    /// </summary>
    [ComImport]
    [Guid("546F3CE0-FC9F-4CF4-9093-86B71AB661DE")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IErrorDialog
    {
        /// <summary>
        /// Clear, Hide and AppendErrorText take the first three slots in this order, followed by
        /// the Visible getter and setter. Reordering any of them shifts every later call onto a
        /// different native method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Hide();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AppendErrorText([MarshalAs(UnmanagedType.BStr)] string ErrorText);
        
        /// <summary>
        /// The property takes two consecutive slots, get before set, and each accessor is
        /// dispatched like the methods above.
        /// </summary>
        bool Visible
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
    }
    
    /// <summary>
    /// Interface IErrorMessageBox
    /// </summary>
    [ComImport]
    [Guid("E87FCBA4-F179-462C-89FB-B697D63F613E")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IErrorMessageBox
    {
        /// <summary>
        /// The parameter shares the method's name. As a bool with no MarshalAs, it goes out as a
        /// VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Show(bool Show);
    }
    
    /// <summary>
    /// Interface IEventListenerHelper
    /// </summary>
    [ComImport]
    [Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FRestricted)]
    public interface IEventListenerHelper
    {
        /// <summary>
        /// The pointer crosses as a raw address, with no marshalling and no reference counting by
        /// the runtime. The caller must keep the interface it points to alive for as long as the
        /// native side may use it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Startup(System.IntPtr eventInterface);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Shutdown();
        
        /// <summary>
        /// unkSource is sent as its IUnknown pointer and uid as a UID interface pointer. The
        /// FHidden and FRestricted flags on this interface affect type library visibility only, not
        /// how calls are dispatched.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        
        /// <summary>
        /// Takes no arguments, so whatever identifies the subscription to end is held by the object
        /// itself.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void UnadviseEvents();
    }
    
    /// <summary>
    /// Delegate IFeatureLayerSelectionEvents_FeatureLayerSelectionChangedEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IFeatureLayerSelectionEvents_FeatureLayerSelectionChangedEventHandler();
    
    /// <summary>
    /// Delegate IFeatureProgress_StepEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IFeatureProgress_StepEventHandler();
    
    /// <summary>
    /// Delegate IGeoReferenceEvents_GeoReferenceModifiedEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IGeoReferenceEvents_GeoReferenceModifiedEventHandler();
    
    /// <summary>
    /// Delegate IGeoReferenceEvents_GeoReferenceResetEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IGeoReferenceEvents_GeoReferenceResetEventHandler();
    
    /// <summary>
    /// Interface IGlobeControlEventsHelper
    /// </summary>
    [ComImport]
    [Guid("47934348-782C-42B6-996D-F9432E0C3DA7")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IGlobeControlEventsHelper
    {
        /// <summary>
        /// PreserveSig makes these the native signatures: each slot is called as returning void. No
        /// HRESULT is checked, so a failing call raises no exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnMouseDown([In] int button, [In] int shift, [In] int x, [In] int y);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnMouseUp([In] int button, [In] int shift, [In] int x, [In] int y);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnMouseMove([In] int button, [In] int shift, [In] int x, [In] int y);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnDoubleClick([In] int button, [In] int shift, [In] int x, [In] int y);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnKeyDown([In] int keyCode, [In] int shift);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnKeyUp([In] int keyCode, [In] int shift);
        
        /// <summary>
        /// newGlobe crosses as a VARIANT and is unwrapped into the boxed value or object reference
        /// it carried.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnGlobeReplaced([MarshalAs(UnmanagedType.Struct)] object newGlobe);
    }
    
    /// <summary>
    /// Delegate IGlobeControlEvents_OnDoubleClickEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IGlobeControlEvents_OnDoubleClickEventHandler([In] int button, [In] int shift, [In] int X, [In] int Y);
    
    /// <summary>
    /// Delegate IGlobeControlEvents_OnGlobeReplacedEventHandler
    /// </summary>
    [ComVisible(false)]
    public delegate void IGlobeControlEvents_OnGlobeReplacedEventHandler([MarshalAs(UnmanagedType.Struct)] object newGlobe);
}
#pragma warning restore 1591
