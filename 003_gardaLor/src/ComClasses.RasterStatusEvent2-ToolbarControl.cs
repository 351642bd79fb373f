/*
 * Declares managed COM wrappers in which every member is an extern InternalCall. Each call goes
 * straight to the native coclass that the class's Guid picks out, and no managed logic or fields
 * sit in between. Most of the classes are event listeners. Each one implements
 * IEventListenerHelper for its lifecycle: Startup takes a raw interface pointer, AdviseEvents
 * takes a source object and a UID, and UnadviseEvents and Shutdown take no arguments. Each
 * listener also implements an _Event interface whose add_ and remove_ methods attach and detach
 * typed delegates. RegisterServerClass and RegistryHelperClass raise no events and expose plain
 * calls that take BSTR strings and int key types. No class here keeps managed state, so call order
 * and the handling of duplicate or null arguments are left to the native objects.
 */
namespace gardaLor {
    
    
    /// <summary>
    /// The runtime creates this listener as a native COM object from the Guid below rather than
    /// building it in managed code. FCanCreate lets callers use plain "new".
    /// ClassInterfaceType.None means no class interface is generated, so callers must reach it
    /// through the interfaces it lists. ComSourceInterfaces names the outgoing interface whose
    /// events surface through IRasterStatusEvent2_Event. The assembly name in that string must
    /// resolve at load time, or the event interface cannot be found.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.DataSourcesRaster.IRasterStatusEvent2, ESRI.ArcGIS.DataSourcesRaster, " +
        "Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("86ABD11F-B0BB-49E9-8985-16F5AB301270")]
    public class RasterStatusEvent2ListenerClass : RasterStatusEvent2Listener, IEventListenerHelper, IRasterStatusEvent2_Event {
        /// <summary>
        /// Startup takes a raw pointer that the marshaller neither counts nor checks. The caller
        /// must keep the interface it points to alive for as long as the native side may use it.
        /// IntPtr.Zero reaches native code unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// InternalCall on a ComImport class sends each extern call through COM to the native
        /// coclass. There is no managed body, so any failure comes back as an exception mapped from
        /// the HRESULT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// unkSource is marshalled as a bare IUnknown, so any COM-visible object is accepted here.
        /// The uid is passed as an interface pointer; native code works out which events to hook
        /// from these two values. Both parameters are In only, so nothing is copied back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// This call takes no arguments, so it acts on whatever connection the native object holds
        /// from an earlier AdviseEvents.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_Title attaches a handler of type IRasterStatusEvent2_TitleEventHandler and gives it
        /// straight to native code. No managed list records it, so the caller has to keep the
        /// delegate if it will later pass it to remove_Title.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_Title(IRasterStatusEvent2_TitleEventHandler value);
        /// <summary>
        /// remove_Title passes the delegate back to native code, which does any matching against
        /// earlier add_Title calls. A delegate that was never added, or a null, is not filtered out
        /// on the managed side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_Title(IRasterStatusEvent2_TitleEventHandler value);
        /// <summary>
        /// add_Message accepts only IRasterStatusEvent2_MessageEventHandler. A handler written for
        /// a similarly named event on another interface will not compile here, even if its
        /// parameters look the same.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_Message(IRasterStatusEvent2_MessageEventHandler value);
        /// <summary>
        /// remove_Message is the counterpart of add_Message. Attaching and detaching are two
        /// separate native calls, with no managed bookkeeping between them to check that they
        /// match.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_Message(IRasterStatusEvent2_MessageEventHandler value);
        /// <summary>
        /// add_Continue registers a Continue handler. Nothing in this class checks for duplicates,
        /// so adding the same delegate twice does whatever the native object does with repeated
        /// registrations.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_Continue(IRasterStatusEvent2_ContinueEventHandler value);
        /// <summary>
        /// remove_Continue detaches a Continue handler. No managed code in this class removes
        /// handlers on its own, so any handler still attached stays attached until this or a native
        /// call takes it off.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_Continue(IRasterStatusEvent2_ContinueEventHandler value);
    }
    
    /// <summary>
    /// This listener follows the same pattern for IRasterStatusEvent. It has its own Guid, so each
    /// of these classes maps to a separate native coclass and instances cannot be swapped between
    /// them.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.DataSourcesRaster.IRasterStatusEvent, ESRI.ArcGIS.DataSourcesRaster, V" +
        "ersion=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("4E9AB238-D13F-4765-81A1-47361B72C7BA")]
    public class RasterStatusEventListenerClass : RasterStatusEventListener, IEventListenerHelper, IRasterStatusEvent_Event {
        /// <summary>
        /// The contract matches the other listeners: a raw pointer that is not reference-counted,
        /// passed straight to native code.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown has no parameters, so anything it acts on must be state the native object
        /// already holds. IEventListenerHelper declares it next to Startup, which is the call that
        /// supplies that object's interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// The event source and the UID are handed over as COM interface pointers, and the
        /// marshaller does not check their types.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents takes neither a source nor a UID. It can only act on what the native
        /// object recorded when AdviseEvents was called on this same instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_Start takes IRasterStatusEvent_StartEventHandler. This is a different type from the
        /// FireStart delegate of RasterStatusListenerClass, so a handler for one cannot be passed
        /// to the other without adapting it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_Start(IRasterStatusEvent_StartEventHandler value);
        /// <summary>
        /// remove_Start hands the Start delegate to native code for detaching. Which earlier
        /// registration it matches, if any, is decided there and not in this class.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_Start(IRasterStatusEvent_StartEventHandler value);
        /// <summary>
        /// add_Step accepts only IRasterStatusEvent_StepEventHandler. The Step event of the
        /// repair-connectivity listener has its own delegate type, so the same-looking name does
        /// not let one handler serve both.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_Step(IRasterStatusEvent_StepEventHandler value);
        /// <summary>
        /// remove_Step detaches a Step handler. Like every accessor here, it has no managed body to
        /// validate the delegate before the native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_Step(IRasterStatusEvent_StepEventHandler value);
        /// <summary>
        /// add_Stop attaches a Stop handler. Start, Step and Stop are three independent events, so
        /// subscribing to one does not subscribe to the others.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_Stop(IRasterStatusEvent_StopEventHandler value);
        /// <summary>
        /// remove_Stop detaches only Stop handlers. Any Start or Step handlers added to this
        /// listener need their own remove_ calls.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_Stop(IRasterStatusEvent_StopEventHandler value);
    }
    /// <summary>
    /// This is the listener for IRasterStatus. Its events reach managed code through
    /// IRasterStatus_Event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.DataSourcesRaster.IRasterStatus, ESRI.ArcGIS.DataSourcesRaster, Versi" +
        "on=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("54D33556-1098-4257-90C3-95464587A2AC")]
    public class RasterStatusListenerClass : RasterStatusListener, IEventListenerHelper, IRasterStatus_Event {
        /// <summary>
        /// As with the other listeners, the caller owns the lifetime of the object behind this
        /// pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes no arguments and returns nothing. Its work depends on native state from
        /// earlier calls on this instance, and a failure comes back as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents types unkSource as object and marshals it as IUnknown, so the compiler
        /// accepts any argument. A source that does not fit the UID can only be caught by the
        /// native side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents has no parameters. It relies on the native object to remember which
        /// source it was connected to by the earlier AdviseEvents call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_FireStart takes IRasterStatus_FireStartEventHandler. The event names on this
        /// listener start with Fire, unlike the Start, Step and Stop events of
        /// RasterStatusEventListenerClass, and the delegate types differ too.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_FireStart(IRasterStatus_FireStartEventHandler value);
        /// <summary>
        /// remove_FireStart sends the FireStart delegate to native code for detaching. This class
        /// keeps no record of which delegates were added.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_FireStart(IRasterStatus_FireStartEventHandler value);
        /// <summary>
        /// add_FireStep attaches a FireStep handler. The delegate is the only argument, and no
        /// managed code checks it before the native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_FireStep(IRasterStatus_FireStepEventHandler value);
        /// <summary>
        /// remove_FireStep is the detaching half of the FireStep pair. Pass the delegate that was
        /// attached, since the native object does the matching.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_FireStep(IRasterStatus_FireStepEventHandler value);
        /// <summary>
        /// add_FireStop attaches a FireStop handler. It is independent of FireStart and FireStep,
        /// so each event needs its own add_ call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_FireStop(IRasterStatus_FireStopEventHandler value);
        /// <summary>
        /// remove_FireStop detaches a FireStop handler. Handlers on the other two Fire events are
        /// not affected by this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_FireStop(IRasterStatus_FireStopEventHandler value);
    }
    /// <summary>
    /// This is the listener for IRealTimeFeedEvents from the Carto assembly. The assembly named in
    /// the attribute must be loadable for the event interface to resolve.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.Carto.IRealTimeFeedEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Cul" +
        "ture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("5FFD5647-629D-4D96-998C-EF28E0DEB616")]
    public class RealTimeFeedEventsListenerClass : RealTimeFeedEventsListener, IEventListenerHelper, IRealTimeFeedEvents_Event {
        /// <summary>
        /// Startup, Shutdown, AdviseEvents and UnadviseEvents come from IEventListenerHelper, which
        /// every listener here implements the same way.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes no arguments, so it works only on state held inside this listener's
        /// native object. The caller's object behind the Startup pointer is outside its reach from
        /// managed code.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents passes the source as a bare IUnknown and the UID as an interface pointer.
        /// Which events get hooked is settled natively from these two values, not by any managed
        /// check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents has no arguments. Anything it disconnects must be what AdviseEvents set
        /// up earlier on this same native instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_PositionUpdated takes IRealTimeFeedEvents_PositionUpdatedEventHandler.
        /// RealTimeFeedManagerEventsListenerClass has an event with the same name but a different
        /// delegate type, so a handler for one does not fit the other.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_PositionUpdated(IRealTimeFeedEvents_PositionUpdatedEventHandler value);
        /// <summary>
        /// remove_PositionUpdated passes the handler back to native code for detaching. This class
        /// keeps no list to check it against.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_PositionUpdated(IRealTimeFeedEvents_PositionUpdatedEventHandler value);
        /// <summary>
        /// add_MagneticVarianceUpdated attaches a handler of this interface's own delegate type.
        /// The manager listener's event with the same name needs its own separately typed delegate.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_MagneticVarianceUpdated(IRealTimeFeedEvents_MagneticVarianceUpdatedEventHandler value);
        /// <summary>
        /// remove_MagneticVarianceUpdated detaches that handler. Matching against earlier add calls
        /// is done natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_MagneticVarianceUpdated(IRealTimeFeedEvents_MagneticVarianceUpdatedEventHandler value);
        /// <summary>
        /// add_GroundCourseUpdated registers a handler for GroundCourseUpdated only. Each of the
        /// eight feed events on this listener has its own add and remove pair.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_GroundCourseUpdated(IRealTimeFeedEvents_GroundCourseUpdatedEventHandler value);
        /// <summary>
        /// remove_GroundCourseUpdated removes a GroundCourseUpdated handler and leaves every other
        /// feed event's handlers untouched.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_GroundCourseUpdated(IRealTimeFeedEvents_GroundCourseUpdatedEventHandler value);
        /// <summary>
        /// add_DopInfoUpdated takes IRealTimeFeedEvents_DopInfoUpdatedEventHandler. Like the other
        /// accessors, it passes a null or a repeated delegate on to native code without complaint.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_DopInfoUpdated(IRealTimeFeedEvents_DopInfoUpdatedEventHandler value);
        /// <summary>
        /// remove_DopInfoUpdated detaches a DopInfoUpdated handler through a separate native call,
        /// with no managed state linking it to the matching add.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_DopInfoUpdated(IRealTimeFeedEvents_DopInfoUpdatedEventHandler value);
        /// <summary>
        /// add_SatelliteInfoUpdated attaches a SatelliteInfoUpdated handler. The delegate type
        /// decides the handler's parameters, so a handler written for the manager listener's event
        /// of the same name will not compile here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_SatelliteInfoUpdated(IRealTimeFeedEvents_SatelliteInfoUpdatedEventHandler value);
        /// <summary>
        /// remove_SatelliteInfoUpdated detaches that handler. Whether a non-matching delegate is
        /// ignored or reported depends on the native object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_SatelliteInfoUpdated(IRealTimeFeedEvents_SatelliteInfoUpdatedEventHandler value);
        /// <summary>
        /// add_DateTimeUpdated registers a DateTimeUpdated handler. Subscribing does nothing to
        /// connect a source, which AdviseEvents does separately.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_DateTimeUpdated(IRealTimeFeedEvents_DateTimeUpdatedEventHandler value);
        /// <summary>
        /// remove_DateTimeUpdated detaches a DateTimeUpdated handler. It has no effect on the
        /// source connection made through AdviseEvents.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_DateTimeUpdated(IRealTimeFeedEvents_DateTimeUpdatedEventHandler value);
        /// <summary>
        /// add_DgpsInfoUpdated attaches a DgpsInfoUpdated handler of this interface's delegate
        /// type. It is separate from DopInfoUpdated despite the similar name.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_DgpsInfoUpdated(IRealTimeFeedEvents_DgpsInfoUpdatedEventHandler value);
        /// <summary>
        /// remove_DgpsInfoUpdated detaches a DgpsInfoUpdated handler. The matching is done
        /// natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_DgpsInfoUpdated(IRealTimeFeedEvents_DgpsInfoUpdatedEventHandler value);
        /// <summary>
        /// add_ConnectionStatusUpdated attaches a ConnectionStatusUpdated handler. This is the last
        /// of the eight feed events, and each of the eight repeats on the manager listener with its
        /// own delegate type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_ConnectionStatusUpdated(IRealTimeFeedEvents_ConnectionStatusUpdatedEventHandler value);
        /// <summary>
        /// remove_ConnectionStatusUpdated detaches that handler. As with every accessor in this
        /// class, no managed code runs before the native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_ConnectionStatusUpdated(IRealTimeFeedEvents_ConnectionStatusUpdatedEventHandler value);
    }
    /// <summary>
    /// This is the listener for IRealTimeFeedManagerEvents. Managed code subscribes to its events
    /// through IRealTimeFeedManagerEvents_Event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.Carto.IRealTimeFeedManagerEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770" +
        ", Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("AA0A20C1-27D6-4513-B3F7-4A0C738F06B3")]
    public class RealTimeFeedManagerEventsListenerClass : RealTimeFeedManagerEventsListener, IEventListenerHelper, IRealTimeFeedManagerEvents_Event {
        /// <summary>
        /// The pointer passes through as is, and the runtime adds no null check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes no arguments. It acts on whatever native state this instance holds, and
        /// it does not release the caller's object behind the Startup pointer, which is not its to
        /// manage.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents gets the source as an IUnknown and the UID as an interface. The compiler
        /// accepts any object for the source, so a mismatch is left for native code to detect.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents takes nothing, so it can only undo the connection this native instance
        /// recorded during AdviseEvents.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_RealTimeFeedChanged attaches a handler for the one event on this listener that
        /// RealTimeFeedEventsListenerClass lacks. All the other event names here repeat names from
        /// that class.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_RealTimeFeedChanged(IRealTimeFeedManagerEvents_RealTimeFeedChangedEventHandler value);
        /// <summary>
        /// remove_RealTimeFeedChanged detaches a RealTimeFeedChanged handler. Handlers on the
        /// position and status events are not touched.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_RealTimeFeedChanged(IRealTimeFeedManagerEvents_RealTimeFeedChangedEventHandler value);
        /// <summary>
        /// add_PositionUpdated takes IRealTimeFeedManagerEvents_PositionUpdatedEventHandler, not
        /// the IRealTimeFeedEvents delegate of the same event name. Handlers written for the other
        /// listener need adapting before they can be used here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_PositionUpdated(IRealTimeFeedManagerEvents_PositionUpdatedEventHandler value);
        /// <summary>
        /// remove_PositionUpdated passes the manager-typed delegate to native code for detaching.
        /// No managed list records earlier additions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_PositionUpdated(IRealTimeFeedManagerEvents_PositionUpdatedEventHandler value);
        /// <summary>
        /// add_MagneticVarianceUpdated attaches a handler of this manager interface's delegate
        /// type. It is independent of any subscription on a RealTimeFeedEventsListenerClass
        /// instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_MagneticVarianceUpdated(IRealTimeFeedManagerEvents_MagneticVarianceUpdatedEventHandler value);
        /// <summary>
        /// remove_MagneticVarianceUpdated detaches that handler. Matching is decided natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_MagneticVarianceUpdated(IRealTimeFeedManagerEvents_MagneticVarianceUpdatedEventHandler value);
        /// <summary>
        /// add_GroundCourseUpdated registers a GroundCourseUpdated handler on this listener only. A
        /// delegate for the non-manager listener's event does not convert to this type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_GroundCourseUpdated(IRealTimeFeedManagerEvents_GroundCourseUpdatedEventHandler value);
        /// <summary>
        /// remove_GroundCourseUpdated detaches a GroundCourseUpdated handler and leaves the other
        /// events' handlers in place.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_GroundCourseUpdated(IRealTimeFeedManagerEvents_GroundCourseUpdatedEventHandler value);
        /// <summary>
        /// add_DopInfoUpdated attaches a DopInfoUpdated handler. Null and repeated delegates reach
        /// native code without a managed check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_DopInfoUpdated(IRealTimeFeedManagerEvents_DopInfoUpdatedEventHandler value);
        /// <summary>
        /// remove_DopInfoUpdated detaches a DopInfoUpdated handler through its own native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_DopInfoUpdated(IRealTimeFeedManagerEvents_DopInfoUpdatedEventHandler value);
        /// <summary>
        /// add_SatelliteInfoUpdated registers a SatelliteInfoUpdated handler typed for the manager
        /// interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_SatelliteInfoUpdated(IRealTimeFeedManagerEvents_SatelliteInfoUpdatedEventHandler value);
        /// <summary>
        /// remove_SatelliteInfoUpdated detaches that handler. What happens for a delegate that was
        /// never added is decided natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_SatelliteInfoUpdated(IRealTimeFeedManagerEvents_SatelliteInfoUpdatedEventHandler value);
        /// <summary>
        /// add_DateTimeUpdated attaches a DateTimeUpdated handler. Subscribing does not connect a
        /// source, which AdviseEvents does separately.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_DateTimeUpdated(IRealTimeFeedManagerEvents_DateTimeUpdatedEventHandler value);
        /// <summary>
        /// remove_DateTimeUpdated detaches a DateTimeUpdated handler without affecting the
        /// AdviseEvents connection.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_DateTimeUpdated(IRealTimeFeedManagerEvents_DateTimeUpdatedEventHandler value);
        /// <summary>
        /// add_DgpsInfoUpdated attaches a DgpsInfoUpdated handler. It is a separate event from
        /// DopInfoUpdated, with a separate delegate type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_DgpsInfoUpdated(IRealTimeFeedManagerEvents_DgpsInfoUpdatedEventHandler value);
        /// <summary>
        /// remove_DgpsInfoUpdated detaches a DgpsInfoUpdated handler. The native object does the
        /// matching.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_DgpsInfoUpdated(IRealTimeFeedManagerEvents_DgpsInfoUpdatedEventHandler value);
        /// <summary>
        /// add_ConnectionStatusUpdated attaches a ConnectionStatusUpdated handler of the manager
        /// interface's delegate type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_ConnectionStatusUpdated(IRealTimeFeedManagerEvents_ConnectionStatusUpdatedEventHandler value);
        /// <summary>
        /// remove_ConnectionStatusUpdated detaches that handler. No managed code runs before the
        /// native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_ConnectionStatusUpdated(IRealTimeFeedManagerEvents_ConnectionStatusUpdatedEventHandler value);
    }
    /// <summary>
    /// This wrapper for the native register-server helper has no ComSourceInterfaces attribute, so
    /// it raises no events and works only through direct calls.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("950F77FF-60D6-4A85-B668-B6E52ED11041")]
    public class RegisterServerClass : IRegisterServer, RegisterServer {
        /// <summary>
        /// The filename is marshalled as a BSTR for the call, and a null string arrives as a null
        /// BSTR. How the path is resolved and what happens when the file is missing are both
        /// decided natively. A failing HRESULT surfaces as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Register([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);
        /// <summary>
        /// Unregistration takes the same BSTR filename as Register, so the same marshalling rules
        /// apply.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnRegister([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);
    }
    /// <summary>
    /// This is a native helper for registry keys. It raises no events, so it implements only
    /// RegistryHelper and IRegistryHelper.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("5E8A0EEB-B880-4E90-A41C-2C98668BE59B")]
    public class RegistryHelperClass : RegistryHelper, IRegistryHelper {
        
        /// <summary>
        /// keyType is passed as a plain int with no validation on the managed side, so native code
        /// decides which values are accepted. Parent and key each go over as a separate BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void CreateReplaceKey([System.Runtime.InteropServices.InAttribute()] int keyType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Parent, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string key);
        /// <summary>
        /// The bool result uses the runtime's default COM marshalling for a bool return. Only
        /// keyType and key are passed, with no parent, unlike CreateReplaceKey and DeleteKey.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool KeyExists([System.Runtime.InteropServices.InAttribute()] int keyType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string key);
        /// <summary>
        /// This method takes the same argument shape as CreateReplaceKey: an int keyType, then the
        /// parent and key as BSTRs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void DeleteKey([System.Runtime.InteropServices.InAttribute()] int keyType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Parent, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string key);
    }
    /// <summary>
    /// This is the listener for IRelationshipClassEvents from the Geodatabase assembly. Its events
    /// surface through IRelationshipClassEvents_Event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.Geodatabase.IRelationshipClassEvents, ESRI.ArcGIS.Geodatabase, Version" +
        "=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("BFDE528F-B60B-438F-BD06-CD1304AE0822")]
    public class RelationshipClassEventsListenerClass : RelationshipClassEventsListener, IEventListenerHelper, IRelationshipClassEvents_Event {
        /// <summary>
        /// Native code receives this pointer without any managed reference, so the object behind it
        /// must outlive the listener's use of it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown has no parameters. Anything it releases belongs to this listener's native
        /// object, not to the source passed to AdviseEvents.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents passes unkSource as IUnknown and uid as an interface pointer. Because
        /// unkSource is typed object, the compiler lets any value through, and only native code can
        /// reject an unsuitable source.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents takes no arguments. It relies on the native object to remember the source
        /// from the earlier AdviseEvents call on this instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_OnCreate attaches an OnCreate handler of type
        /// IRelationshipClassEvents_OnCreateEventHandler. Each of the three relationship events has
        /// its own add and remove pair.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnCreate(IRelationshipClassEvents_OnCreateEventHandler value);
        /// <summary>
        /// remove_OnCreate detaches an OnCreate handler. No managed record of added delegates
        /// exists, so the caller supplies the one to remove.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnCreate(IRelationshipClassEvents_OnCreateEventHandler value);
        /// <summary>
        /// add_OnDelete attaches an OnDelete handler. It is independent of OnCreate and OnChange,
        /// so subscribing here does not subscribe to them.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDelete(IRelationshipClassEvents_OnDeleteEventHandler value);
        /// <summary>
        /// remove_OnDelete detaches an OnDelete handler only. Other handlers on this listener stay
        /// attached.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDelete(IRelationshipClassEvents_OnDeleteEventHandler value);
        /// <summary>
        /// add_OnChange attaches an OnChange handler. A null or repeated delegate is passed on to
        /// native code unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnChange(IRelationshipClassEvents_OnChangeEventHandler value);
        /// <summary>
        /// remove_OnChange detaches an OnChange handler. Matching against earlier adds happens
        /// natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnChange(IRelationshipClassEvents_OnChangeEventHandler value);
    }
    /// <summary>
    /// This is the listener for IRepairConnectivityProgressEvents. Progress events reach managed
    /// handlers through IRepairConnectivityProgressEvents_Event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.Geodatabase.IRepairConnectivityProgressEvents, ESRI.ArcGIS.Geodatabase" +
        ", Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("4817F2DD-119A-416C-B633-49320DC8F1F5")]
    public class RepairConnectivityProgressEventsListenerClass : RepairConnectivityProgressEventsListener, IEventListenerHelper, IRepairConnectivityProgressEvents_Event {
        /// <summary>
        /// The pointer is passed unchecked, as in every listener in this file.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes no arguments and works on state held inside this listener's native
        /// object. A failure comes back as an exception, not as a return value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents accepts any object as unkSource, because it is typed object and marshalled
        /// as IUnknown. Which progress events get hooked is decided natively from the source and
        /// the UID.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents has no parameters. It can only undo the connection that AdviseEvents made
        /// on this same instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_PutMessage attaches a PutMessage handler of this interface's delegate type. The five
        /// progress events here each need their own subscription.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_PutMessage(IRepairConnectivityProgressEvents_PutMessageEventHandler value);
        /// <summary>
        /// remove_PutMessage detaches a PutMessage handler. This class has no list to check the
        /// delegate against.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_PutMessage(IRepairConnectivityProgressEvents_PutMessageEventHandler value);
        /// <summary>
        /// add_MaxFeatures attaches a MaxFeatures handler. It is separate from StepValue and Step,
        /// so handling one does not handle the others.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_MaxFeatures(IRepairConnectivityProgressEvents_MaxFeaturesEventHandler value);
        /// <summary>
        /// remove_MaxFeatures detaches a MaxFeatures handler and leaves the other progress handlers
        /// attached.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_MaxFeatures(IRepairConnectivityProgressEvents_MaxFeaturesEventHandler value);
        /// <summary>
        /// add_StepValue attaches a StepValue handler. StepValue and Step are two distinct events
        /// with distinct delegate types, despite the shared prefix.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_StepValue(IRepairConnectivityProgressEvents_StepValueEventHandler value);
        /// <summary>
        /// remove_StepValue detaches a StepValue handler. It does not affect handlers on Step.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_StepValue(IRepairConnectivityProgressEvents_StepValueEventHandler value);
        /// <summary>
        /// add_Step takes IRepairConnectivityProgressEvents_StepEventHandler, not the Step delegate
        /// of RasterStatusEventListenerClass, so a handler cannot be shared between the two.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_Step(IRepairConnectivityProgressEvents_StepEventHandler value);
        /// <summary>
        /// remove_Step detaches a Step handler from this listener only. The native object does the
        /// matching.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_Step(IRepairConnectivityProgressEvents_StepEventHandler value);
        /// <summary>
        /// add_IsCancelled attaches an IsCancelled handler of this interface's own delegate type.
        /// How a handler's answer is used is up to the native source.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_IsCancelled(IRepairConnectivityProgressEvents_IsCancelledEventHandler value);
        /// <summary>
        /// remove_IsCancelled detaches an IsCancelled handler. Like the others, it goes to native
        /// code with no managed check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_IsCancelled(IRepairConnectivityProgressEvents_IsCancelledEventHandler value);
    }
    /// <summary>
    /// This is the listener for IReplicaProgress from the GeoDatabaseDistributed assembly. That
    /// assembly must be loadable for the source interface to resolve.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.GeoDatabaseDistributed.IReplicaProgress, ESRI.ArcGIS.GeoDatabaseDistrib" +
        "uted, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("A607F9B1-3397-42D0-86DA-4D31A5D1808C")]
    public class ReplicaProgressListenerClass : ReplicaProgressListener, IEventListenerHelper, IReplicaProgress_Event {
        /// <summary>
        /// The native side gets the pointer as is, and the caller keeps ownership.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown is the IEventListenerHelper method and has nothing to do with the Startup event
        /// below. It takes no arguments and acts only on native state.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents gives the replica progress source to native code as an IUnknown, together
        /// with the UID. No managed code checks that the two belong together.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents takes no arguments and undoes what AdviseEvents connected on this
        /// instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_Startup subscribes to the Startup event. It is a different member from
        /// Startup(IntPtr): calling Startup(IntPtr) attaches no handler, and add_Startup passes no
        /// interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_Startup(IReplicaProgress_StartupEventHandler value);
        /// <summary>
        /// remove_Startup detaches a Startup event handler. It does not undo Startup(IntPtr), which
        /// is paired with Shutdown instead.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_Startup(IReplicaProgress_StartupEventHandler value);
    }
    /// <summary>
    /// This is the listener for ISceneControlEvents. Its events surface through
    /// ISceneControlEvents_Event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.Controls.ISceneControlEvents, ESRI.ArcGIS.Controls, Version=9.3.0.1770" +
        ", Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("A0A047A7-B787-43EA-9ED6-E5BC045AB54C")]
    public class SceneControlEventsListenerClass : SceneControlEventsListener, IEventListenerHelper, ISceneControlEvents_Event {
        /// <summary>
        /// The startup contract is shared with the other listeners: the pointer is not
        /// reference-counted.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes no arguments. Its effect rests on state the native object holds from
        /// earlier calls on this instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents passes the control as an IUnknown source plus a UID. The compiler accepts
        /// any object for the source, so a mismatch shows up only in native code.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents has no parameters. It can only act on the connection this native instance
        /// recorded in AdviseEvents.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_OnMouseDown takes ISceneControlEvents_OnMouseDownEventHandler. The TOC and toolbar
        /// listeners have OnMouseDown events too, each with its own delegate type, so one handler
        /// does not fit all three.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseDown(ISceneControlEvents_OnMouseDownEventHandler value);
        /// <summary>
        /// remove_OnMouseDown detaches an OnMouseDown handler from this listener. The native object
        /// does the matching.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseDown(ISceneControlEvents_OnMouseDownEventHandler value);
        /// <summary>
        /// add_OnMouseUp attaches an OnMouseUp handler. It is independent of OnMouseDown, so a
        /// handler that needs both has to be added twice, once per event.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseUp(ISceneControlEvents_OnMouseUpEventHandler value);
        /// <summary>
        /// remove_OnMouseUp detaches an OnMouseUp handler and leaves OnMouseDown handlers attached.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseUp(ISceneControlEvents_OnMouseUpEventHandler value);
        /// <summary>
        /// add_OnMouseMove attaches an OnMouseMove handler. A null or repeated delegate is passed
        /// on to native code unchecked.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseMove(ISceneControlEvents_OnMouseMoveEventHandler value);
        /// <summary>
        /// remove_OnMouseMove detaches an OnMouseMove handler through its own native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseMove(ISceneControlEvents_OnMouseMoveEventHandler value);
        /// <summary>
        /// add_OnDoubleClick attaches an OnDoubleClick handler. It is separate from the down and up
        /// events.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDoubleClick(ISceneControlEvents_OnDoubleClickEventHandler value);
        /// <summary>
        /// remove_OnDoubleClick detaches an OnDoubleClick handler. No managed list records earlier
        /// additions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDoubleClick(ISceneControlEvents_OnDoubleClickEventHandler value);
        /// <summary>
        /// add_OnKeyDown attaches an OnKeyDown handler of this scene control delegate type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnKeyDown(ISceneControlEvents_OnKeyDownEventHandler value);
        /// <summary>
        /// remove_OnKeyDown detaches an OnKeyDown handler. Matching is decided natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnKeyDown(ISceneControlEvents_OnKeyDownEventHandler value);
        /// <summary>
        /// add_OnKeyUp attaches an OnKeyUp handler. It is independent of OnKeyDown, so each needs
        /// its own subscription.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnKeyUp(ISceneControlEvents_OnKeyUpEventHandler value);
        /// <summary>
        /// remove_OnKeyUp detaches an OnKeyUp handler and leaves OnKeyDown handlers in place.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnKeyUp(ISceneControlEvents_OnKeyUpEventHandler value);
        /// <summary>
        /// add_OnSceneReplaced attaches a handler for the one event here with no counterpart on the
        /// TOC or toolbar listeners.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnSceneReplaced(ISceneControlEvents_OnSceneReplacedEventHandler value);
        /// <summary>
        /// remove_OnSceneReplaced detaches an OnSceneReplaced handler. As with the other accessors,
        /// no managed code runs first.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnSceneReplaced(ISceneControlEvents_OnSceneReplacedEventHandler value);
    }
    /// <summary>
    /// This listener binds to the dispatch form, ISceneGraphEventsDisp, and has its own Guid. It is
    /// a separate coclass from SceneGraphEventsListenerClass and cannot stand in for it.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.Analyst3D.ISceneGraphEventsDisp, ESRI.ArcGIS.3DAnalyst, Version=9.3.0.17" +
        "70, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("4CC22109-F111-42D2-A0BF-278AB38FE4E4")]
    public class SceneGraphEventsDispListenerClass : SceneGraphEventsDispListener, IEventListenerHelper, ISceneGraphEventsDisp_Event {
        /// <summary>
        /// The pointer reaches native code without a managed null check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes no arguments. It works only on this Disp listener's native state, which
        /// is separate from any SceneGraphEventsListenerClass instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents passes the scene graph source as an IUnknown and the UID as an interface.
        /// Which Disp events get hooked is decided natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents has no parameters. It undoes only what AdviseEvents connected on this
        /// instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_ActiveViewerChanged takes ISceneGraphEventsDisp_ActiveViewerChangedEventHandler.
        /// SceneGraphEventsListenerClass has an event with the same name but a different delegate
        /// type, so a handler built for one does not fit the other.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_ActiveViewerChanged(ISceneGraphEventsDisp_ActiveViewerChangedEventHandler value);
        /// <summary>
        /// remove_ActiveViewerChanged detaches that handler. Matching happens natively, and this
        /// class keeps no list.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_ActiveViewerChanged(ISceneGraphEventsDisp_ActiveViewerChangedEventHandler value);
        /// <summary>
        /// add_ViewerAdded attaches a ViewerAdded handler of the Disp delegate type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_ViewerAdded(ISceneGraphEventsDisp_ViewerAddedEventHandler value);
        /// <summary>
        /// remove_ViewerAdded detaches a ViewerAdded handler. It has no effect on handlers attached
        /// to ViewerRemoved.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_ViewerAdded(ISceneGraphEventsDisp_ViewerAddedEventHandler value);
        /// <summary>
        /// add_ViewerRemoved attaches a ViewerRemoved handler. It is independent of ViewerAdded, so
        /// each needs its own subscription.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_ViewerRemoved(ISceneGraphEventsDisp_ViewerRemovedEventHandler value);
        /// <summary>
        /// remove_ViewerRemoved detaches a ViewerRemoved handler through a separate native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_ViewerRemoved(ISceneGraphEventsDisp_ViewerRemovedEventHandler value);
        /// <summary>
        /// add_InteractionStopped attaches an InteractionStopped handler. A null or repeated
        /// delegate passes through unchecked.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_InteractionStopped(ISceneGraphEventsDisp_InteractionStoppedEventHandler value);
        /// <summary>
        /// remove_InteractionStopped detaches an InteractionStopped handler. The native object does
        /// the matching.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_InteractionStopped(ISceneGraphEventsDisp_InteractionStoppedEventHandler value);
        /// <summary>
        /// add_RecordingStarted attaches a RecordingStarted handler. RecordingStarted and
        /// RecordingStopped are separate events with separate delegate types.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_RecordingStarted(ISceneGraphEventsDisp_RecordingStartedEventHandler value);
        /// <summary>
        /// remove_RecordingStarted detaches a RecordingStarted handler and leaves RecordingStopped
        /// handlers attached.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_RecordingStarted(ISceneGraphEventsDisp_RecordingStartedEventHandler value);
        /// <summary>
        /// add_RecordingStopped attaches a RecordingStopped handler of the Disp delegate type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_RecordingStopped(ISceneGraphEventsDisp_RecordingStoppedEventHandler value);
        /// <summary>
        /// remove_RecordingStopped detaches a RecordingStopped handler. No managed state ties it to
        /// the matching add.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_RecordingStopped(ISceneGraphEventsDisp_RecordingStoppedEventHandler value);
        /// <summary>
        /// add_BeforeDraw attaches a BeforeDraw handler. BeforeDraw and AfterDraw are separate
        /// subscriptions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_BeforeDraw(ISceneGraphEventsDisp_BeforeDrawEventHandler value);
        /// <summary>
        /// remove_BeforeDraw detaches a BeforeDraw handler only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_BeforeDraw(ISceneGraphEventsDisp_BeforeDrawEventHandler value);
        /// <summary>
        /// add_AfterDraw attaches an AfterDraw handler. This is the last of the eight events this
        /// listener shares by name with the non-Disp listener.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_AfterDraw(ISceneGraphEventsDisp_AfterDrawEventHandler value);
        /// <summary>
        /// remove_AfterDraw detaches an AfterDraw handler. As elsewhere, no managed code runs
        /// before the native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_AfterDraw(ISceneGraphEventsDisp_AfterDrawEventHandler value);
    }
    /// <summary>
    /// This listener binds to the ISceneGraphEvents form, which is separate from the Disp listener
    /// above.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.Analyst3D.ISceneGraphEvents, ESRI.ArcGIS.3DAnalyst, Version=9.3.0.1770" +
        ", Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("BB5F7712-F6F5-4AAD-8881-454AF1B304C1")]
    public class SceneGraphEventsListenerClass : SceneGraphEventsListener, IEventListenerHelper, ISceneGraphEvents_Event {
        /// <summary>
        /// As elsewhere, the caller is responsible for the lifetime of the interface passed in.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes no arguments. Its effect is limited to this listener's native object,
        /// which is separate from the Disp listener's.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents passes the source as an IUnknown and the UID as an interface. Any object
        /// compiles as the source, so a wrong one can only be rejected natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents has no parameters. It relies on the native object to remember the source
        /// given to AdviseEvents.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_ActiveViewerChanged takes ISceneGraphEvents_ActiveViewerChangedEventHandler, not the
        /// Disp delegate of the same name, so a handler written for the Disp listener does not fit
        /// here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_ActiveViewerChanged(ISceneGraphEvents_ActiveViewerChangedEventHandler value);
        /// <summary>
        /// remove_ActiveViewerChanged detaches that handler. The native object does the matching.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_ActiveViewerChanged(ISceneGraphEvents_ActiveViewerChangedEventHandler value);
        /// <summary>
        /// add_ViewerAdded attaches a ViewerAdded handler of this interface's delegate type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_ViewerAdded(ISceneGraphEvents_ViewerAddedEventHandler value);
        /// <summary>
        /// remove_ViewerAdded detaches a ViewerAdded handler and leaves ViewerRemoved handlers
        /// attached.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_ViewerAdded(ISceneGraphEvents_ViewerAddedEventHandler value);
        /// <summary>
        /// add_ViewerRemoved attaches a ViewerRemoved handler. It is a separate subscription from
        /// ViewerAdded.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_ViewerRemoved(ISceneGraphEvents_ViewerRemovedEventHandler value);
        /// <summary>
        /// remove_ViewerRemoved detaches a ViewerRemoved handler through its own native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_ViewerRemoved(ISceneGraphEvents_ViewerRemovedEventHandler value);
        /// <summary>
        /// add_InteractionStopped attaches an InteractionStopped handler. Nothing here checks for
        /// null or duplicate delegates.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_InteractionStopped(ISceneGraphEvents_InteractionStoppedEventHandler value);
        /// <summary>
        /// remove_InteractionStopped detaches an InteractionStopped handler. This class keeps no
        /// record of which handlers were added.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_InteractionStopped(ISceneGraphEvents_InteractionStoppedEventHandler value);
        /// <summary>
        /// add_RecordingStarted attaches a RecordingStarted handler. RecordingStopped needs its own
        /// add_ call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_RecordingStarted(ISceneGraphEvents_RecordingStartedEventHandler value);
        /// <summary>
        /// remove_RecordingStarted detaches a RecordingStarted handler only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_RecordingStarted(ISceneGraphEvents_RecordingStartedEventHandler value);
        /// <summary>
        /// add_RecordingStopped attaches a RecordingStopped handler of this interface's delegate
        /// type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_RecordingStopped(ISceneGraphEvents_RecordingStoppedEventHandler value);
        /// <summary>
        /// remove_RecordingStopped detaches a RecordingStopped handler. Matching is decided
        /// natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_RecordingStopped(ISceneGraphEvents_RecordingStoppedEventHandler value);
        /// <summary>
        /// add_BeforeDraw attaches a BeforeDraw handler. It is independent of AfterDraw.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_BeforeDraw(ISceneGraphEvents_BeforeDrawEventHandler value);
        /// <summary>
        /// remove_BeforeDraw detaches a BeforeDraw handler and leaves AfterDraw handlers in place.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_BeforeDraw(ISceneGraphEvents_BeforeDrawEventHandler value);
        /// <summary>
        /// add_AfterDraw attaches an AfterDraw handler of the non-Disp delegate type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_AfterDraw(ISceneGraphEvents_AfterDrawEventHandler value);
        /// <summary>
        /// remove_AfterDraw detaches an AfterDraw handler. No managed code runs before the native
        /// call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_AfterDraw(ISceneGraphEvents_AfterDrawEventHandler value);
    }
    /// <summary>
    /// This is the listener for ISceneRendererEvents from the 3DAnalyst assembly. Its events
    /// surface through ISceneRendererEvents_Event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.Analyst3D.ISceneRendererEvents, ESRI.ArcGIS.3DAnalyst, Version=9.3.0.1" +
        "770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("385D8CE5-0A48-42A9-8A96-77C421DDAE27")]
    public class SceneRendererEventsListenerClass : SceneRendererEventsListener, IEventListenerHelper, ISceneRendererEvents_Event {
        /// <summary>
        /// The pointer passes to native code unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes no arguments and acts on this renderer listener's native state only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents passes the renderer source as an IUnknown plus a UID. Any object compiles
        /// as the source, and native code decides what to hook.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents has no parameters. It undoes only what AdviseEvents connected on this
        /// instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_SelectionChanged takes ISceneRendererEvents_SelectionChangedEventHandler.
        /// SelectionEventsListenerClass has a SelectionChanged event with a different delegate
        /// type, so the two do not share handlers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_SelectionChanged(ISceneRendererEvents_SelectionChangedEventHandler value);
        /// <summary>
        /// remove_SelectionChanged detaches the renderer's SelectionChanged handler. This is the
        /// only event on this listener, and the native object does the matching.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_SelectionChanged(ISceneRendererEvents_SelectionChangedEventHandler value);
    }
    /// <summary>
    /// This is the listener for ISelectionEvents from the Carto assembly. Managed code subscribes
    /// through ISelectionEvents_Event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.Carto.ISelectionEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=" +
        "neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("9B64A00A-6302-4CEE-B40A-7B71D65C519B")]
    public class SelectionEventsListenerClass : SelectionEventsListener, IEventListenerHelper, ISelectionEvents_Event {
        /// <summary>
        /// The pointer is not reference-counted by the marshaller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes no arguments. Its effect depends on state the native object holds from
        /// this instance's earlier calls.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents gets the selection source as an IUnknown and the UID as an interface. No
        /// managed check ties the two together.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents has no parameters. It can only act on the connection made by AdviseEvents
        /// on this same instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_SelectionChanged takes ISelectionEvents_SelectionChangedEventHandler, not the scene
        /// renderer's delegate of the same name, so a handler cannot be shared without adapting it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_SelectionChanged(ISelectionEvents_SelectionChangedEventHandler value);
        /// <summary>
        /// remove_SelectionChanged detaches that handler. A null or non-matching delegate reaches
        /// native code unchecked.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_SelectionChanged(ISelectionEvents_SelectionChangedEventHandler value);
    }
    /// <summary>
    /// This is the listener for ITOCBuddyEvents from the Controls assembly. Its events surface
    /// through ITOCBuddyEvents_Event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.Controls.ITOCBuddyEvents, ESRI.ArcGIS.Controls, Version=9.3.0.1770, Cu" +
        "lture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("1BF80DC7-83C1-4A96-A03F-9D5D3A53A2F0")]
    public class TOCBuddyEventsListenerClass : TOCBuddyEventsListener, IEventListenerHelper, ITOCBuddyEvents_Event {
        /// <summary>
        /// The caller owns the object behind this pointer for as long as native code may use it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes no arguments and works only on this listener's native state.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents passes the buddy source as an IUnknown and the UID as an interface. Which
        /// events get hooked is settled natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents has no parameters. It relies on the native object to remember the
        /// AdviseEvents connection.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_ActiveViewReplaced attaches an ActiveViewReplaced handler. It is a separate event
        /// from ActiveViewChanged, with its own delegate type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_ActiveViewReplaced(ITOCBuddyEvents_ActiveViewReplacedEventHandler value);
        /// <summary>
        /// remove_ActiveViewReplaced detaches an ActiveViewReplaced handler and leaves
        /// ActiveViewChanged handlers attached.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_ActiveViewReplaced(ITOCBuddyEvents_ActiveViewReplacedEventHandler value);
        /// <summary>
        /// add_ActiveViewChanged attaches an ActiveViewChanged handler. A handler that needs both
        /// view events has to be added to each one.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_ActiveViewChanged(ITOCBuddyEvents_ActiveViewChangedEventHandler value);
        /// <summary>
        /// remove_ActiveViewChanged detaches an ActiveViewChanged handler. The native object does
        /// the matching.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_ActiveViewChanged(ITOCBuddyEvents_ActiveViewChangedEventHandler value);
    }
    /// <summary>
    /// This is the listener for ITOCControlEvents. Its Guid is separate from the TOC buddy
    /// listener, so the two are not interchangeable.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.Controls.ITOCControlEvents, ESRI.ArcGIS.Controls, Version=9.3.0.1770, " +
        "Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("901FDD36-ABA6-4166-A127-26956B5AAA5C")]
    public class TOCControlEventsListenerClass : TOCControlEventsListener, IEventListenerHelper, ITOCControlEvents_Event {
        /// <summary>
        /// The pointer is passed through without a check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes no arguments. Its effect is confined to this TOC control listener's
        /// native object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents passes the TOC control as an IUnknown source with a UID. Any object
        /// compiles as the source, so a mismatch can only be rejected natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents has no parameters. It undoes only what AdviseEvents connected on this
        /// instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_OnMouseDown takes ITOCControlEvents_OnMouseDownEventHandler. The scene control and
        /// toolbar versions of this event use other delegate types.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseDown(ITOCControlEvents_OnMouseDownEventHandler value);
        /// <summary>
        /// remove_OnMouseDown detaches an OnMouseDown handler from this listener only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseDown(ITOCControlEvents_OnMouseDownEventHandler value);
        /// <summary>
        /// add_OnMouseUp attaches an OnMouseUp handler. It is independent of OnMouseDown.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseUp(ITOCControlEvents_OnMouseUpEventHandler value);
        /// <summary>
        /// remove_OnMouseUp detaches an OnMouseUp handler. Matching happens natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseUp(ITOCControlEvents_OnMouseUpEventHandler value);
        /// <summary>
        /// add_OnMouseMove attaches an OnMouseMove handler. Null and repeated delegates are not
        /// filtered here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseMove(ITOCControlEvents_OnMouseMoveEventHandler value);
        /// <summary>
        /// remove_OnMouseMove detaches an OnMouseMove handler through its own native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseMove(ITOCControlEvents_OnMouseMoveEventHandler value);
        /// <summary>
        /// add_OnDoubleClick attaches an OnDoubleClick handler, which is separate from the down and
        /// up events.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDoubleClick(ITOCControlEvents_OnDoubleClickEventHandler value);
        /// <summary>
        /// remove_OnDoubleClick detaches an OnDoubleClick handler. No managed list records
        /// additions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDoubleClick(ITOCControlEvents_OnDoubleClickEventHandler value);
        /// <summary>
        /// add_OnKeyDown attaches an OnKeyDown handler of the TOC control delegate type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnKeyDown(ITOCControlEvents_OnKeyDownEventHandler value);
        /// <summary>
        /// remove_OnKeyDown detaches an OnKeyDown handler and leaves OnKeyUp handlers in place.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnKeyDown(ITOCControlEvents_OnKeyDownEventHandler value);
        /// <summary>
        /// add_OnKeyUp attaches an OnKeyUp handler. It needs its own subscription, separate from
        /// OnKeyDown.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnKeyUp(ITOCControlEvents_OnKeyUpEventHandler value);
        /// <summary>
        /// remove_OnKeyUp detaches an OnKeyUp handler. The native object does the matching.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnKeyUp(ITOCControlEvents_OnKeyUpEventHandler value);
        /// <summary>
        /// add_OnBeginLabelEdit attaches an OnBeginLabelEdit handler. Label editing is split into
        /// two events, so this does not subscribe to OnEndLabelEdit.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnBeginLabelEdit(ITOCControlEvents_OnBeginLabelEditEventHandler value);
        /// <summary>
        /// remove_OnBeginLabelEdit detaches an OnBeginLabelEdit handler only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnBeginLabelEdit(ITOCControlEvents_OnBeginLabelEditEventHandler value);
        /// <summary>
        /// add_OnEndLabelEdit attaches an OnEndLabelEdit handler. It is added separately from
        /// OnBeginLabelEdit, and neither depends on the other at this level.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnEndLabelEdit(ITOCControlEvents_OnEndLabelEditEventHandler value);
        /// <summary>
        /// remove_OnEndLabelEdit detaches an OnEndLabelEdit handler. No managed code runs before
        /// the native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnEndLabelEdit(ITOCControlEvents_OnEndLabelEditEventHandler value);
    }
    /// <summary>
    /// This is the listener for IToolbarControlEvents from the Controls assembly. Managed code
    /// subscribes through IToolbarControlEvents_Event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ESRI.ArcGIS.Controls.IToolbarControlEvents, ESRI.ArcGIS.Controls, Version=9.3.0.17" +
        "70, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("152A4FC4-1162-44F9-80DC-7C4394E3900C")]
    public class ToolbarControlEventsListenerClass : ToolbarControlEventsListener, IEventListenerHelper, IToolbarControlEvents_Event {
        /// <summary>
        /// The startup contract matches every other listener in this file.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);
        /// <summary>
        /// Shutdown takes no arguments and acts only on this toolbar listener's native state.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// AdviseEvents passes the toolbar as an IUnknown source with a UID. No managed check
        /// confirms that the source raises the events named by the UID.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unkSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID uid);
        /// <summary>
        /// UnadviseEvents has no parameters. It can only undo the connection made by AdviseEvents
        /// on this instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// add_OnMouseDown takes IToolbarControlEvents_OnMouseDownEventHandler. The TOC and scene
        /// control versions of this event use other delegate types.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseDown(IToolbarControlEvents_OnMouseDownEventHandler value);
        /// <summary>
        /// remove_OnMouseDown detaches a toolbar OnMouseDown handler. The native object does the
        /// matching.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseDown(IToolbarControlEvents_OnMouseDownEventHandler value);
        /// <summary>
        /// add_OnMouseUp attaches an OnMouseUp handler. It is a separate subscription from
        /// OnMouseDown.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseUp(IToolbarControlEvents_OnMouseUpEventHandler value);
        /// <summary>
        /// remove_OnMouseUp detaches an OnMouseUp handler only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseUp(IToolbarControlEvents_OnMouseUpEventHandler value);
        /// <summary>
        /// add_OnMouseMove attaches an OnMouseMove handler. Null or repeated delegates reach native
        /// code unchecked.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseMove(IToolbarControlEvents_OnMouseMoveEventHandler value);
        /// <summary>
        /// remove_OnMouseMove detaches an OnMouseMove handler through its own native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseMove(IToolbarControlEvents_OnMouseMoveEventHandler value);
        /// <summary>
        /// add_OnDoubleClick attaches an OnDoubleClick handler, independent of the other mouse
        /// events.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDoubleClick(IToolbarControlEvents_OnDoubleClickEventHandler value);
        /// <summary>
        /// remove_OnDoubleClick detaches an OnDoubleClick handler. This class keeps no record of
        /// additions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDoubleClick(IToolbarControlEvents_OnDoubleClickEventHandler value);
        /// <summary>
        /// add_OnKeyDown attaches an OnKeyDown handler of the toolbar delegate type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnKeyDown(IToolbarControlEvents_OnKeyDownEventHandler value);
        /// <summary>
        /// remove_OnKeyDown detaches an OnKeyDown handler and leaves OnKeyUp handlers attached.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnKeyDown(IToolbarControlEvents_OnKeyDownEventHandler value);
        /// <summary>
        /// add_OnKeyUp attaches an OnKeyUp handler, which needs its own subscription.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnKeyUp(IToolbarControlEvents_OnKeyUpEventHandler value);
        /// <summary>
        /// remove_OnKeyUp detaches an OnKeyUp handler. Matching is decided natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnKeyUp(IToolbarControlEvents_OnKeyUpEventHandler value);
        /// <summary>
        /// add_OnItemClick attaches a handler for OnItemClick, one of the two events here that the
        /// TOC and scene control listeners lack.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnItemClick(IToolbarControlEvents_OnItemClickEventHandler value);
        /// <summary>
        /// remove_OnItemClick detaches an OnItemClick handler. It does not affect OnBuddyChanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnItemClick(IToolbarControlEvents_OnItemClickEventHandler value);
        /// <summary>
        /// add_OnBuddyChanged attaches an OnBuddyChanged handler. It is separate from OnItemClick
        /// and has its own delegate type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void add_OnBuddyChanged(IToolbarControlEvents_OnBuddyChangedEventHandler value);
        /// <summary>
        /// remove_OnBuddyChanged detaches an OnBuddyChanged handler. As with every accessor here,
        /// no managed code runs before the native call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnBuddyChanged(IToolbarControlEvents_OnBuddyChangedEventHandler value);
    }
}
