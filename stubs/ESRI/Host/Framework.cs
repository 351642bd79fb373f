// Stand-in for the host library's application types (ESRI.ArcGIS.Framework). AppRef is the class
// that add-ins create by ProgId to reach the running application: it forwards to the application
// that the host stand-in sets in AppRef.Running when it starts.
namespace ESRI.ArcGIS.Framework
{
    using System;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;

    public partial interface IApplication
    {
        object Document { get; }
        IExtension FindExtensionByCLSID(UID extensionCLSID);
    }

    [ProgId("esriFramework.AppRef")]
    public partial class AppRef : IApplication
    {
        /// <summary>The running application; set by the host when it starts.</summary>
        public static IApplication Running { get; set; }

        private static IApplication App
        {
            get
            {
                if (Running == null)
                    throw new InvalidOperationException("No application is running.");
                return Running;
            }
        }

        public object Document { get { return App.Document; } }

        public IExtension FindExtensionByCLSID(UID extensionCLSID)
        {
            return App.FindExtensionByCLSID(extensionCLSID);
        }
    }
}
