// Stand-in for the host library's system types (ESRI.ArcGIS.esriSystem): property sets, class
// identifiers, variant arrays and the extension interfaces the add-in names. The extension
// interfaces are reached only by code that nothing calls; they are declared plain.
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Collections.Generic;

    public partial interface IPropertySet
    {
        void SetProperty(string name, object value);
    }

    public partial class PropertySet : IPropertySet
    {
        private readonly Dictionary<string, object> m_properties = new Dictionary<string, object>();

        public void SetProperty(string name, object value) { m_properties[name] = value; }

        public object GetProperty(string name)
        {
            object value;
            return m_properties.TryGetValue(name, out value) ? value : null;
        }
    }

    public partial interface UID
    {
        object Value { get; set; }
    }

    public partial class UIDClass : UID
    {
        public object Value { get; set; }
    }

    public partial interface IVariantArray
    {
        void Add(object element);
    }

    public partial class VarArray : IVariantArray
    {
        public void Add(object element)
        {
            throw new NotImplementedException();
        }
    }

    public partial interface IExtension
    {
        string Name { get; }
    }

    public partial interface IExtensionConfig
    {
    }

    public partial interface IExtensionManager
    {
        int ExtensionCount { get; }
        IExtension Extension(int index);
    }

    public partial interface IJITExtensionManager
    {
        int JITExtensionCount { get; }
        UID JITExtensionCLSID(int index);
        bool IsLoaded(UID extensionCLSID);
    }
}
