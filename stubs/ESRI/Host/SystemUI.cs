// Stand-in for the host library's command interface (ESRI.ArcGIS.SystemUI): what the host asks of
// each command it shows on a toolbar or menu.
namespace ESRI.ArcGIS.SystemUI
{
    public partial interface ICommand
    {
        bool Enabled { get; }
        bool Checked { get; }
        string Name { get; }
        string Caption { get; }
        string Tooltip { get; }
        string Message { get; }
        string HelpFile { get; }
        int HelpContextID { get; }
        int Bitmap { get; }
        string Category { get; }
        void OnCreate(object hook);
        void OnClick();
    }
}
