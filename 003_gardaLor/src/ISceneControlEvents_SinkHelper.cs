namespace gardaLor
{
  using System.Runtime.InteropServices;
  /// <summary>
  /// The sink that ISceneControlEvents_EventProvider advises, one per added handler: hidden from
  /// type library browsers and exposed to COM only through the scene control events interface.
  /// </summary>
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  [ClassInterface(ClassInterfaceType.None)]
  public sealed class ISceneControlEvents_SinkHelper : ESRI.ArcGIS.Controls.ISceneControlEvents
  {
    /// <summary>
    /// Only the delegate of the event the helper was created for is set; the null checks in each
    /// callback make the others no-ops.
    /// </summary>
    public ISceneControlEvents_OnMouseDownEventHandler m_OnMouseDownDelegate;
    public ISceneControlEvents_OnMouseUpEventHandler m_OnMouseUpDelegate;
    public ISceneControlEvents_OnMouseMoveEventHandler m_OnMouseMoveDelegate;
    public ISceneControlEvents_OnDoubleClickEventHandler m_OnDoubleClickDelegate;
    public ISceneControlEvents_OnKeyDownEventHandler m_OnKeyDownDelegate;
    public ISceneControlEvents_OnKeyUpEventHandler m_OnKeyUpDelegate;
    public ISceneControlEvents_OnSceneReplacedEventHandler m_OnSceneReplacedDelegate;
    /// <summary>
    /// The Advise cookie that identifies this helper's subscription when it is unadvised.
    /// </summary>
    public int m_dwCookie;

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

    public void OnSceneReplaced(object newScene)
    {
      if ((this.m_OnSceneReplacedDelegate != null))
        this.m_OnSceneReplacedDelegate(newScene);
    }

    internal ISceneControlEvents_SinkHelper()
    {
      this.m_dwCookie = 0;
    }
  }
}
