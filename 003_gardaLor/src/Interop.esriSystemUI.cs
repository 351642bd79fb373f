/*
 * Receives Map Control events through the ESRI IMapControlEvents2 interface and passes each one to
 * a matching delegate stored in a public field of this sealed class. Every interface method checks
 * its own delegate field and, when one is set, calls it with the same arguments in the same order;
 * when none is set, the event is dropped and nothing else happens. Code in the same assembly
 * creates the helper, assigns whichever delegate fields it needs, and the event source then calls
 * the interface methods.
 */
namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Sink helper that forwards Map Control events to the registered delegates
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IMapControlEvents2_SinkHelper : ESRI.ArcGIS.Controls.IMapControlEvents2
    {
        /// <summary>
        /// Each event has exactly one public delegate field, so assigning a field replaces any
        /// earlier handler rather than adding to it, unless the assigned value is itself a combined
        /// multicast delegate.
        /// </summary>
        public IMapControlEvents2_OnMouseDownEventHandler m_OnMouseDownDelegate;
        /// <summary>
        /// Plain public integer that the constructor sets to 0; no method in this class reads or
        /// changes it, so its meaning depends entirely on the code that assigns it.
        /// </summary>
        public int m_dwCookie;
        public IMapControlEvents2_OnMouseMoveEventHandler m_OnMouseMoveDelegate;
        public IMapControlEvents2_OnMouseUpEventHandler m_OnMouseUpDelegate;
        public IMapControlEvents2_OnDoubleClickEventHandler m_OnDoubleClickDelegate;
        public IMapControlEvents2_OnSelectionChangedEventHandler m_OnSelectionChangedDelegate;
        public IMapControlEvents2_OnViewRefreshedEventHandler m_OnViewRefreshedDelegate;
        public IMapControlEvents2_OnBeforeScreenDrawEventHandler m_OnBeforeScreenDrawDelegate;
        public IMapControlEvents2_OnAfterScreenDrawEventHandler m_OnAfterScreenDrawDelegate;
        public IMapControlEvents2_OnAfterDrawEventHandler m_OnAfterDrawDelegate;
        public IMapControlEvents2_OnExtentUpdatedEventHandler m_OnExtentUpdatedDelegate;
        public IMapControlEvents2_OnFullExtentUpdatedEventHandler m_OnFullExtentUpdatedDelegate;
        public IMapControlEvents2_OnOleDropEventHandler m_OnOleDropDelegate;
        public IMapControlEvents2_OnKeyDownEventHandler m_OnKeyDownDelegate;
        public IMapControlEvents2_OnKeyUpEventHandler m_OnKeyUpDelegate;
        public IMapControlEvents2_OnMapReplacedEventHandler m_OnMapReplacedDelegate;
        /// <summary>
        /// Screen coordinates x and y and map coordinates mapX and mapY go to the handler
        /// unchanged, along with the Button and Shift values, so no conversion happens here; the
        /// other mouse methods below follow the same pattern.
        /// </summary>
        public void OnMouseDown(int Button, int Shift, int x, int y, double mapX, double mapY)
        {
            if (this.m_OnMouseDownDelegate != null)
            {
                this.m_OnMouseDownDelegate(Button, Shift, x, y, mapX, mapY);
            }
        }

        public void OnMouseMove(int Button, int Shift, int x, int y, double mapX, double mapY)
        {
            if (this.m_OnMouseMoveDelegate != null)
            {
                this.m_OnMouseMoveDelegate(Button, Shift, x, y, mapX, mapY);
            }
        }

        public void OnMouseUp(int Button, int Shift, int x, int y, double mapX, double mapY)
        {
            if (this.m_OnMouseUpDelegate != null)
            {
                this.m_OnMouseUpDelegate(Button, Shift, x, y, mapX, mapY);
            }
        }

        public void OnDoubleClick(int Button, int Shift, int x, int y, double mapX, double mapY)
        {
            if (this.m_OnDoubleClickDelegate != null)
            {
                this.m_OnDoubleClickDelegate(Button, Shift, x, y, mapX, mapY);
            }
        }

        /// <summary>
        /// No arguments come with this event, so a handler learns only that the selection changed
        /// and must query the control itself for the new selection.
        /// </summary>
        public void OnSelectionChanged()
        {
            if (this.m_OnSelectionChangedDelegate != null)
            {
                this.m_OnSelectionChangedDelegate();
            }
        }

        public void OnViewRefreshed(object ActiveView, int viewDrawPhase, object layerOrElement, object envelope)
        {
            if (this.m_OnViewRefreshedDelegate != null)
            {
                this.m_OnViewRefreshedDelegate(ActiveView, viewDrawPhase, layerOrElement, envelope);
            }
        }

        /// <summary>
        /// The hdc value is forwarded as the int it arrives as, with no conversion or validation,
        /// both here and in OnAfterScreenDraw.
        /// </summary>
        public void OnBeforeScreenDraw(int hdc)
        {
            if (this.m_OnBeforeScreenDrawDelegate != null)
            {
                this.m_OnBeforeScreenDrawDelegate(hdc);
            }
        }

        public void OnAfterScreenDraw(int hdc)
        {
            if (this.m_OnAfterScreenDrawDelegate != null)
            {
                this.m_OnAfterScreenDrawDelegate(hdc);
            }
        }

        public void OnAfterDraw(object Display, int viewDrawPhase)
        {
            if (this.m_OnAfterDrawDelegate != null)
            {
                this.m_OnAfterDrawDelegate(Display, viewDrawPhase);
            }
        }

        public void OnExtentUpdated(object displayTransformation, bool sizeChanged, object newEnvelope)
        {
            if (this.m_OnExtentUpdatedDelegate != null)
            {
                this.m_OnExtentUpdatedDelegate(displayTransformation, sizeChanged, newEnvelope);
            }
        }

        public void OnFullExtentUpdated(object displayTransformation, object newEnvelope)
        {
            if (this.m_OnFullExtentUpdatedDelegate != null)
            {
                this.m_OnFullExtentUpdatedDelegate(displayTransformation, newEnvelope);
            }
        }

        /// <summary>
        /// effect is passed by reference, so whatever value the handler writes is returned to the
        /// event source; when no handler is set, effect goes back exactly as it came in.
        /// </summary>
        public void OnOleDrop(ESRI.ArcGIS.Controls.esriControlsDropAction dropAction, object dataObjectHelper, ref int effect, int Button, int Shift, int x, int y)
        {
            if (this.m_OnOleDropDelegate != null)
            {
                this.m_OnOleDropDelegate(dropAction, dataObjectHelper, ref effect, Button, Shift, x, y);
            }
        }

        public void OnKeyDown(int keyCode, int Shift)
        {
            if (this.m_OnKeyDownDelegate != null)
            {
                this.m_OnKeyDownDelegate(keyCode, Shift);
            }
        }

        public void OnKeyUp(int keyCode, int Shift)
        {
            if (this.m_OnKeyUpDelegate != null)
            {
                this.m_OnKeyUpDelegate(keyCode, Shift);
            }
        }

        public void OnMapReplaced(object newMap)
        {
            if (this.m_OnMapReplacedDelegate != null)
            {
                this.m_OnMapReplacedDelegate(newMap);
            }
        }

        /// <summary>
        /// Being internal, the helper can only be created inside this assembly, so outside code
        /// never builds one directly.
        /// </summary>
        internal IMapControlEvents2_SinkHelper()
        {
            // Every delegate starts null, so until a caller assigns a handler each interface
            // method only performs its null check and returns without doing anything.
            this.m_dwCookie = 0;
            this.m_OnMouseDownDelegate = null;
            this.m_OnMouseMoveDelegate = null;
            this.m_OnMouseUpDelegate = null;
            this.m_OnDoubleClickDelegate = null;
            this.m_OnSelectionChangedDelegate = null;
            this.m_OnViewRefreshedDelegate = null;
            this.m_OnBeforeScreenDrawDelegate = null;
            this.m_OnAfterScreenDrawDelegate = null;
            this.m_OnAfterDrawDelegate = null;
            this.m_OnExtentUpdatedDelegate = null;
            this.m_OnFullExtentUpdatedDelegate = null;
            this.m_OnOleDropDelegate = null;
            this.m_OnKeyDownDelegate = null;
            this.m_OnKeyUpDelegate = null;
            this.m_OnMapReplacedDelegate = null;
        }
    }
}
