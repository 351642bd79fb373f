// Stand-in for the host library's base classes of command bars (ESRI.ArcGIS.ADF.BaseClasses): a
// toolbar or a menu has a caption, a name and its items, the ProgIds of its commands in the order
// added, which the host reads to build the bar.
namespace ESRI.ArcGIS.ADF.BaseClasses
{
    using System.Collections.Generic;

    public abstract partial class BaseCommandBar
    {
        private readonly List<string> m_items = new List<string>();

        public abstract string Caption { get; }
        public abstract string Name { get; }

        /// <summary>The ProgIds of the bar's commands, in the order added.</summary>
        public IList<string> Items { get { return m_items.AsReadOnly(); } }

        protected void AddItem(string progId)
        {
            m_items.Add(progId);
        }
    }

    public abstract partial class BaseToolbar : BaseCommandBar
    {
    }

    public abstract partial class BaseMenu : BaseCommandBar
    {
    }
}
