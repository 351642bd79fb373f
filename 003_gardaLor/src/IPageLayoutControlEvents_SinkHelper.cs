/*
 * Receives page layout control events through the ESRI control events interface and passes each
 * one on to the delegate field of the same name. Each callback checks its own field and does
 * nothing while that field is null, so an instance can carry one handler or several and silently
 * ignore the rest. The cookie field only holds whatever value outside code writes into it, since
 * this class never reads it.
 */
using System.Runtime.InteropServices;
namespace gardaLor
{
  /// <summary>
  /// ClassInterfaceType.None stops COM from generating a class interface, so callers reach an
  /// instance only through the interfaces it implements, and FHidden marks the type as hidden in
  /// the type library.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  public sealed class IPageLayoutControlEvents_SinkHelper : ESRI.ArcGIS.Controls.IPageLayoutControlEvents
  {
    /// <summary>
    /// Set to zero by the constructor and never read or changed by this class afterwards.
    /// </summary>
    public int m_dwCookie;

    /// <summary>
    /// Assigning one of these fields is what lets the matching callback reach managed code, and a
    /// field left null turns that callback into a no-op.
    /// </summary>
    public IPageLayoutControlEvents_OnMouseDownEventHandler m_OnMouseDownDelegate;
    public IPageLayoutControlEvents_OnMouseUpEventHandler m_OnMouseUpDelegate;
    public IPageLayoutControlEvents_OnMouseMoveEventHandler m_OnMouseMoveDelegate;
    public IPageLayoutControlEvents_OnDoubleClickEventHandler m_OnDoubleClickDelegate;
    public IPageLayoutControlEvents_OnKeyDownEventHandler m_OnKeyDownDelegate;
    public IPageLayoutControlEvents_OnKeyUpEventHandler m_OnKeyUpDelegate;
    public IPageLayoutControlEvents_OnOleDropEventHandler m_OnOleDropDelegate;
    public IPageLayoutControlEvents_OnViewRefreshedEventHandler m_OnViewRefreshedDelegate;
    public IPageLayoutControlEvents_OnAfterDrawEventHandler m_OnAfterDrawDelegate;
    public IPageLayoutControlEvents_OnExtentUpdatedEventHandler m_OnExtentUpdatedDelegate;
    public IPageLayoutControlEvents_OnFullExtentUpdatedEventHandler m_OnFullExtentUpdatedDelegate;
    public IPageLayoutControlEvents_OnFocusMapChangedEventHandler m_OnFocusMapChangedDelegate;
    public IPageLayoutControlEvents_OnPageSizeChangedEventHandler m_OnPageSizeChangedDelegate;
    public IPageLayoutControlEvents_OnPageLayoutReplacedEventHandler m_OnPageLayoutReplacedDelegate;
    public IPageLayoutControlEvents_OnBeforeScreenDrawEventHandler m_OnBeforeScreenDrawDelegate;
    public IPageLayoutControlEvents_OnAfterScreenDrawEventHandler m_OnAfterScreenDrawDelegate;
    
    public void OnMouseDown(int a, int b, int c, int d, double e, double f)
    {
			if (m_OnMouseDownDelegate != null)
				m_OnMouseDownDelegate(a, b, c, d, e, f);
    }
    
    public void OnMouseUp(int a, int b, int c, int d, double e, double f)
    {
			if (m_OnMouseUpDelegate != null)
				m_OnMouseUpDelegate(a, b, c, d, e, f);
    }
    
    public void OnMouseMove(int a, int b, int c, int d, double e, double f)
    {
			if (m_OnMouseMoveDelegate != null)
				m_OnMouseMoveDelegate(a, b, c, d, e, f);
    }
    
    public void OnDoubleClick(int a, int b, int c, int d, double e, double f)
    {
			if (m_OnDoubleClickDelegate != null)
				m_OnDoubleClickDelegate(a, b, c, d, e, f);
    }
    
    public void OnKeyDown(int a, int b)
    {
			if (m_OnKeyDownDelegate != null)
				m_OnKeyDownDelegate(a, b);
    }
    
    public void OnKeyUp(int a, int b)
    {
			if (m_OnKeyUpDelegate != null)
				m_OnKeyUpDelegate(a, b);
    }
    
    /// <summary>
    /// c is passed on by reference, so any value the handler writes into it flows back to whoever
    /// raised OnOleDrop.
    /// </summary>
    public void OnOleDrop(ESRI.ArcGIS.Controls.esriControlsDropAction a, object b, ref int c, int d, int e, int f, int g)
    {
			if (m_OnOleDropDelegate != null)
				m_OnOleDropDelegate(a, b, ref c, d, e, f, g);
    }
    
    public void OnViewRefreshed(object a, int b, object c, object d)
    {
			if (m_OnViewRefreshedDelegate != null)
				m_OnViewRefreshedDelegate(a, b, c, d);
    }
    
    public void OnAfterDraw(object a, int b)
    {
			if (m_OnAfterDrawDelegate != null)
				m_OnAfterDrawDelegate(a, b);
    }
    
    public void OnExtentUpdated(object a, bool b, object c)
    {
			if (m_OnExtentUpdatedDelegate != null)
				m_OnExtentUpdatedDelegate(a, b, c);
    }
    
    public void OnFullExtentUpdated(object a, object b)
    {
			if (m_OnFullExtentUpdatedDelegate != null)
				m_OnFullExtentUpdatedDelegate(a, b);
    }
    
    /// <summary>
    /// Events without arguments still go through the same null check before the delegate is
    /// invoked.
    /// </summary>
    public void OnFocusMapChanged()
    {
			if (m_OnFocusMapChangedDelegate != null)
				m_OnFocusMapChangedDelegate();
    }
    
    public void OnPageSizeChanged()
    {
			if (m_OnPageSizeChangedDelegate != null)
				m_OnPageSizeChangedDelegate();
    }
    
    public void OnPageLayoutReplaced(object a)
    {
			if (m_OnPageLayoutReplacedDelegate != null)
				m_OnPageLayoutReplacedDelegate(a);
    }
    
    public void OnBeforeScreenDraw(int a)
    {
			if (m_OnBeforeScreenDrawDelegate != null)
				m_OnBeforeScreenDrawDelegate(a);
    }
    
    public void OnAfterScreenDraw(int a)
    {
			if (m_OnAfterScreenDrawDelegate != null)
				m_OnAfterScreenDrawDelegate(a);
    }
    
    /// <summary>
    /// Being internal, only code in this assembly can create an instance; the explicit resets
    /// repeat the runtime's default values, so a new helper forwards nothing until a delegate is
    /// assigned.
    /// </summary>
    internal IPageLayoutControlEvents_SinkHelper()
    {
			m_dwCookie = 0;
			m_OnMouseDownDelegate = null;
			m_OnMouseUpDelegate = null;
			m_OnMouseMoveDelegate = null;
			m_OnDoubleClickDelegate = null;
			m_OnKeyDownDelegate = null;
			m_OnKeyUpDelegate = null;
			m_OnOleDropDelegate = null;
			m_OnViewRefreshedDelegate = null;
			m_OnAfterDrawDelegate = null;
			m_OnExtentUpdatedDelegate = null;
			m_OnFullExtentUpdatedDelegate = null;
			m_OnFocusMapChangedDelegate = null;
			m_OnPageSizeChangedDelegate = null;
			m_OnPageLayoutReplacedDelegate = null;
			m_OnBeforeScreenDrawDelegate = null;
			m_OnAfterScreenDrawDelegate = null;
    }
  }
}
