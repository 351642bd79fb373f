/*
 * Receives globe control events from COM and forwards each one to a .NET delegate. The event
 * source calls the interface methods on this object. Each method checks its own delegate field and
 * invokes it with the same arguments, or does nothing when that field is null. The code that
 * creates the sink fills the delegate fields it needs and stores the connection cookie in
 * m_dwCookie.
 */
namespace gardaLor
{
  using System.Runtime.InteropServices;
  /// <summary>
  /// FHidden hides the type from type library browsers. ClassInterfaceType.None means COM sees only
  /// the implemented event interface, not a generated class interface.
  /// </summary>
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  [ClassInterface(ClassInterfaceType.None)]
  public sealed class IGlobeControlEvents_SinkHelper : ESRI.ArcGIS.Controls.IGlobeControlEvents
  {
    public IGlobeControlEvents_OnMouseDownEventHandler m_OnMouseDownDelegate;
    public IGlobeControlEvents_OnMouseUpEventHandler m_OnMouseUpDelegate;
    public IGlobeControlEvents_OnMouseMoveEventHandler m_OnMouseMoveDelegate;
    public IGlobeControlEvents_OnDoubleClickEventHandler m_OnDoubleClickDelegate;
    public IGlobeControlEvents_OnKeyDownEventHandler m_OnKeyDownDelegate;
    public IGlobeControlEvents_OnKeyUpEventHandler m_OnKeyUpDelegate;
    public IGlobeControlEvents_OnGlobeReplacedEventHandler m_OnGlobeReplacedDelegate;
    /// <summary>
    /// Connection cookie, meant to hold the value returned by Advise; the constructor sets it to
    /// zero.
    /// </summary>
    public int m_dwCookie;

    /// <summary>
    /// Like every event method here, the call is dropped when no delegate is set, so an unused
    /// event costs only a null check.
    /// </summary>
    public void OnMouseDown(int button, int shift, int x, int y)
    {
      if ((this.m_OnMouseDownDelegate != null))
        this.m_OnMouseDownDelegate(button, shift, x, y);
    }

    public void OnMouseUp(int button, int shift, int x, int y)
    {
      if ((this.m_OnMouseUpDelegate != null))
        this.m_OnMouseUpDelegate(button, shift, x, y);
    }

    public void OnMouseMove(int button, int shift, int x, int y)
    {
      if ((this.m_OnMouseMoveDelegate != null))
        this.m_OnMouseMoveDelegate(button, shift, x, y);
    }

    public void OnDoubleClick(int button, int shift, int x, int y)
    {
      if ((this.m_OnDoubleClickDelegate != null))
        this.m_OnDoubleClickDelegate(button, shift, x, y);
    }

    public void OnKeyDown(int keyCode, int shift)
    {
      if ((this.m_OnKeyDownDelegate != null))
        this.m_OnKeyDownDelegate(keyCode, shift);
    }

    public void OnKeyUp(int keyCode, int shift)
    {
      if ((this.m_OnKeyUpDelegate != null))
        this.m_OnKeyUpDelegate(keyCode, shift);
    }

    public void OnGlobeReplaced(object newGlobe)
    {
      if ((this.m_OnGlobeReplacedDelegate != null))
        this.m_OnGlobeReplacedDelegate(newGlobe);
    }

    /// <summary>
    /// Internal, so only code in this assembly can create sinks. Every delegate starts null, so
    /// each event is ignored until a handler is assigned.
    /// </summary>
    internal IGlobeControlEvents_SinkHelper()
    {
      this.m_dwCookie = 0;
      this.m_OnMouseDownDelegate = null;
      this.m_OnMouseUpDelegate = null;
      this.m_OnMouseMoveDelegate = null;
      this.m_OnDoubleClickDelegate = null;
      this.m_OnKeyDownDelegate = null;
      this.m_OnKeyUpDelegate = null;
      this.m_OnGlobeReplacedDelegate = null;
    }
  }
}
