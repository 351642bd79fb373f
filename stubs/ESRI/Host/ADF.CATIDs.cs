// Stand-in for the host library's component categories (ESRI.ArcGIS.ADF.CATIDs). Register puts a
// class key ("HKEY_CLASSES_ROOT\CLSID\{guid}") into the category, Unregister takes it out; the
// host stand-in reads Keys to find the classes to load. Kept in this process, as no system
// registry stands behind the host here.
namespace ESRI.ArcGIS.ADF.CATIDs
{
    using System.Collections.Generic;

    public static partial class MxCommands
    {
        private static readonly List<string> s_keys = new List<string>();

        public static IList<string> Keys { get { return s_keys.AsReadOnly(); } }
        public static void Register(string regKey) { ComponentCategory.Add(s_keys, regKey); }
        public static void Unregister(string regKey) { s_keys.Remove(regKey); }
    }

    public static partial class MxCommandBars
    {
        private static readonly List<string> s_keys = new List<string>();

        public static IList<string> Keys { get { return s_keys.AsReadOnly(); } }
        public static void Register(string regKey) { ComponentCategory.Add(s_keys, regKey); }
        public static void Unregister(string regKey) { s_keys.Remove(regKey); }
    }

    internal static partial class ComponentCategory
    {
        internal static void Add(List<string> keys, string regKey)
        {
            if (!keys.Contains(regKey))
                keys.Add(regKey);
        }
    }
}
