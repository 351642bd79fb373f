// Stand-in for the host library's application status event interface.
namespace ESRI.ArcGIS.Framework
{
    using System.Runtime.InteropServices;

    [Guid("B93E627D-8506-4915-887D-B306B0482BA4")]
    public interface IApplicationStatusEvents
    {
        void Initialized();
    }
}
