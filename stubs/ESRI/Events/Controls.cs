// Stand-in for the host library's ESRI.ArcGIS.Controls types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.Controls
{
    using System.Runtime.InteropServices;

    [Guid("6F4BA70A-55C1-4061-A29A-F2BD9C6A0B61")]
    public partial interface ICustomizeDialogEvents
    {
        void OnStartDialog();
        void OnCloseDialog();
    }

    public partial interface IGlobeControlEvents
    {
        /// <summary>
        /// Unlike the other event interfaces in this file, and unlike the library's own interop
        /// interface, this stub interface carries no Guid attribute, so an event provider that
        /// looks it up by interface ID finds none.
        /// </summary>
        void OnMouseDown(int button, int shift, int x, int y);
        void OnMouseUp(int button, int shift, int x, int y);
        void OnMouseMove(int button, int shift, int x, int y);
        void OnDoubleClick(int button, int shift, int x, int y);
        void OnKeyDown(int keyCode, int shift);
        void OnKeyUp(int keyCode, int shift);
        void OnGlobeReplaced(object newGlobe);
    }

    [Guid("423DBCA1-B7E6-11D5-A9DE-00104BB6FC1C")]
    public partial interface IMapControlEvents2
    {
        void OnMouseDown(int Button, int Shift, int x, int y, double mapX, double mapY);
        void OnMouseMove(int Button, int Shift, int x, int y, double mapX, double mapY);
        void OnMouseUp(int Button, int Shift, int x, int y, double mapX, double mapY);
        void OnDoubleClick(int Button, int Shift, int x, int y, double mapX, double mapY);
        void OnSelectionChanged();
        void OnViewRefreshed(object ActiveView, int viewDrawPhase, object layerOrElement, object envelope);
        void OnBeforeScreenDraw(int hdc);
        void OnAfterScreenDraw(int hdc);
        void OnAfterDraw(object Display, int viewDrawPhase);
        void OnExtentUpdated(object displayTransformation, bool sizeChanged, object newEnvelope);
        void OnFullExtentUpdated(object displayTransformation, object newEnvelope);
        void OnOleDrop(esriControlsDropAction dropAction, object dataObjectHelper, ref int effect, int Button, int Shift, int x, int y);
        void OnKeyDown(int keyCode, int Shift);
        void OnKeyUp(int keyCode, int Shift);
        void OnMapReplaced(object newMap);
    }

    [Guid("8B476BC5-4E54-4105-A777-33CDA2CA6672")]
    public partial interface IPageLayoutControlEvents
    {
        void OnMouseDown(int a, int b, int c, int d, double e, double f);
        void OnMouseUp(int a, int b, int c, int d, double e, double f);
        void OnMouseMove(int a, int b, int c, int d, double e, double f);
        void OnDoubleClick(int a, int b, int c, int d, double e, double f);
        void OnKeyDown(int a, int b);
        void OnKeyUp(int a, int b);
        void OnOleDrop(esriControlsDropAction a, object b, ref int c, int d, int e, int f, int g);
        void OnViewRefreshed(object a, int b, object c, object d);
        void OnAfterDraw(object a, int b);
        void OnExtentUpdated(object a, bool b, object c);
        void OnFullExtentUpdated(object a, object b);
        void OnFocusMapChanged();
        void OnPageSizeChanged();
        void OnPageLayoutReplaced(object a);
        void OnBeforeScreenDraw(int a);
        void OnAfterScreenDraw(int a);
    }

    [Guid("1883BF0E-6928-41C1-8EE3-9B88151B7154")]
    public partial interface ISceneControlEvents
    {
        void OnMouseDown(int button, int shift, int x, int y);
        void OnMouseUp(int button, int shift, int x, int y);
        void OnMouseMove(int button, int shift, int x, int y);
        void OnDoubleClick(int button, int shift, int x, int y);
        void OnKeyDown(int keyCode, int shift);
        void OnKeyUp(int keyCode, int shift);
        void OnSceneReplaced(object newScene);
    }

    [Guid("B8C66131-218F-418B-A960-CC0B649487E8")]
    public partial interface ITOCBuddyEvents
    {
        void ActiveViewReplaced(Carto.IActiveView activeView);
        void ActiveViewChanged(bool controlActivate);
    }

    [Guid("D6B75CEB-EE14-4C3C-83D9-1D1D8C7828C7")]
    public partial interface ITOCControlEvents
    {
        void OnMouseDown(int button, int shift, int x, int y);
        void OnMouseUp(int button, int shift, int x, int y);
        void OnMouseMove(int button, int shift, int x, int y);
        void OnDoubleClick(int button, int shift, int x, int y);
        void OnKeyDown(int keyCode, int shift);
        void OnKeyUp(int keyCode, int shift);
        void OnBeginLabelEdit(int layerID, int itemID, ref bool cancel);
        void OnEndLabelEdit(int layerID, int itemID, string label, ref bool cancel);
    }

    [Guid("B7D4358F-3CBC-11D6-AA09-00104BB6FC1C")]
    public partial interface IToolbarControlEvents
    {
        void OnMouseDown(int button, int shift, int x, int y);
        void OnMouseUp(int button, int shift, int x, int y);
        void OnMouseMove(int button, int shift, int x, int y);
        void OnDoubleClick(int button, int shift, int x, int y);
        void OnKeyDown(int keyCode, int shift);
        void OnKeyUp(int keyCode, int shift);
        void OnItemClick(int itemNumber);
        void OnBuddyChanged();
    }
}
