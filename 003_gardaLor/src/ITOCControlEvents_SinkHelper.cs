/*
 * Receives table-of-contents control callbacks from COM and forwards each of the eight to its
 * matching delegate when that delegate is set, doing nothing otherwise. The event provider creates
 * one instance per handler, fills in one delegate and stores the Advise cookie in m_dwCookie, so
 * each instance it makes forwards a single event.
 */
using ESRI.ArcGIS.Controls;
using System.Runtime.InteropServices;

namespace gardaLor
{
  /// <summary>
  /// ClassInterfaceType.None makes COM see only the implemented event interface, and FHidden marks
  /// the type as hidden in the type library.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
  public sealed class ITOCControlEvents_SinkHelper: ITOCControlEvents
  {
    #region ITOCControlEvents_SinkHelper Members
    public ITOCControlEvents_OnMouseDownEventHandler m_OnMouseDownDelegate;
    public ITOCControlEvents_OnMouseUpEventHandler m_OnMouseUpDelegate;
    public ITOCControlEvents_OnMouseMoveEventHandler m_OnMouseMoveDelegate;
    public ITOCControlEvents_OnDoubleClickEventHandler m_OnDoubleClickDelegate;
    public ITOCControlEvents_OnKeyDownEventHandler m_OnKeyDownDelegate;
    public ITOCControlEvents_OnKeyUpEventHandler m_OnKeyUpDelegate;
    public ITOCControlEvents_OnBeginLabelEditEventHandler m_OnBeginLabelEditDelegate;
    public ITOCControlEvents_OnEndLabelEditEventHandler m_OnEndLabelEditDelegate;

    public void OnMouseDown(int button, int shift, int x, int y)
    {
        if (m_OnMouseDownDelegate != null)
            m_OnMouseDownDelegate(button, shift, x, y);
    }

    public void OnMouseUp(int button, int shift, int x, int y)
    {
        if (m_OnMouseUpDelegate != null)
            m_OnMouseUpDelegate(button, shift, x, y);
    }

    public void OnMouseMove(int button, int shift, int x, int y)
    {
        if (m_OnMouseMoveDelegate != null)
            m_OnMouseMoveDelegate(button, shift, x, y);
    }

    public void OnDoubleClick(int button, int shift, int x, int y)
    {
        if (m_OnDoubleClickDelegate != null)
            m_OnDoubleClickDelegate(button, shift, x, y);
    }

    public void OnKeyDown(int keyCode, int shift)
    {
        if (m_OnKeyDownDelegate != null)
            m_OnKeyDownDelegate(keyCode, shift);
    }

    public void OnKeyUp(int keyCode, int shift)
    {
        if (m_OnKeyUpDelegate != null)
            m_OnKeyUpDelegate(keyCode, shift);
    }

    /// <summary>
    /// Cancel is passed by reference, so a handler that sets it changes the value the COM caller
    /// sees; with no handler, it stays as the caller passed it.
    /// </summary>
    public void OnBeginLabelEdit(int layerID, int itemID, ref bool cancel)
    {
        if (m_OnBeginLabelEditDelegate != null)
            m_OnBeginLabelEditDelegate(layerID, itemID, ref cancel);
    }

    /// <summary>
    /// As with OnBeginLabelEdit, cancel travels by reference back to the caller, and the label
    /// string is handed through unchanged.
    /// </summary>
    public void OnEndLabelEdit(int layerID, int itemID, string label, ref bool cancel)
    {
        if (m_OnEndLabelEditDelegate != null)
            m_OnEndLabelEditDelegate(layerID, itemID, label, ref cancel);
    }
    #endregion

    /// <summary>
    /// The constructor is internal, so sinks are created only within this assembly; every delegate
    /// starts null, so an unfilled sink ignores all callbacks.
    /// </summary>
    internal ITOCControlEvents_SinkHelper()
    {
      m_dwCookie = 0;
      m_OnMouseDownDelegate = null;
      m_OnMouseUpDelegate = null;
      m_OnMouseMoveDelegate = null;
      m_OnDoubleClickDelegate = null;
      m_OnKeyDownDelegate = null;
      m_OnKeyUpDelegate = null;
      m_OnBeginLabelEditDelegate = null;
      m_OnEndLabelEditDelegate = null;
      }

    public int m_dwCookie;
  }

}
