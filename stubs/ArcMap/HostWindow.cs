// Stand-in for the map application's window, doing the host's part for an add-in and no more: it
// runs the add-in's COM registration functions (as installing it does), creates every class
// registered in the command-bar category, and shows each toolbar as a tool strip and each menu in
// the menu bar. Each item is a command created by ProgId, given the application through OnCreate;
// its Caption, Tooltip and Enabled are shown and OnClick runs on click. The list shows the focus
// map's layers and is refreshed when the map's view is refreshed.
namespace ArcMap
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using ESRI.ArcGIS.ADF.BaseClasses;
    using ESRI.ArcGIS.ADF.CATIDs;
    using ESRI.ArcGIS.SystemUI;
    using Microsoft.VisualBasic;

    public class HostWindow : Form
    {
        private readonly MxApplication m_app;
        private readonly Dictionary<string, ICommand> m_commands = new Dictionary<string, ICommand>();
        private readonly List<KeyValuePair<ToolStripItem, ICommand>> m_items = new List<KeyValuePair<ToolStripItem, ICommand>>();

        public readonly MenuStrip MenuBar = new MenuStrip();
        public readonly List<ToolStrip> Toolbars = new List<ToolStrip>();
        public readonly ListBox LayerList = new ListBox { Dock = DockStyle.Fill };

        public HostWindow(MxApplication app)
        {
            m_app = app;
            Text = app.DocumentName;
            Width = 900;
            Height = 600;
            Controls.Add(LayerList);
            Controls.Add(MenuBar);
            MainMenuStrip = MenuBar;
            app.Map.Refreshed += delegate { RefreshView(); };
        }

        /// <summary>Registers the add-in's classes and shows the command bars registered.</summary>
        public void LoadAddIn(Assembly addIn)
        {
            foreach (Type type in addIn.GetTypes())
                foreach (MethodInfo method in type.GetMethods(BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Static))
                    if (method.IsDefined(typeof(ComRegisterFunctionAttribute), false))
                        method.Invoke(null, new object[] { type });

            foreach (string key in MxCommandBars.Keys)
            {
                Type type = addIn.GetTypes().FirstOrDefault(t => key.EndsWith("{" + t.GUID + "}", StringComparison.OrdinalIgnoreCase));
                if (type != null)
                    AddCommandBar((BaseCommandBar)Activator.CreateInstance(type));
            }
            RefreshView();
        }

        private void AddCommandBar(BaseCommandBar bar)
        {
            ToolStripItemCollection items;
            if (bar is BaseMenu)
            {
                var menu = new ToolStripMenuItem(bar.Caption) { Name = bar.Name };
                MenuBar.Items.Add(menu);
                items = menu.DropDownItems;
            }
            else
            {
                var toolbar = new ToolStrip { Name = bar.Name, Text = bar.Caption };
                Toolbars.Add(toolbar);
                // Docked from the last control to the first: menu bar outermost, the list last.
                Controls.Add(toolbar);
                Controls.SetChildIndex(MenuBar, Controls.Count - 1);
                Controls.SetChildIndex(LayerList, 0);
                items = toolbar.Items;
            }
            foreach (string progId in bar.Items)
            {
                ICommand command = Command(progId);
                ToolStripItem item = bar is BaseMenu ? (ToolStripItem)new ToolStripMenuItem() : new ToolStripButton();
                item.Name = command.Name;
                item.Text = command.Caption;
                item.ToolTipText = command.Tooltip;
                // Mono leaves the other windows disabled when a modal dialog ends by Hide() instead of
                // Close() (the add-in's login and Geoweb forms hide themselves): the window is enabled
                // again once the command returns.
                item.Click += delegate { command.OnClick(); Enabled = true; };
                items.Add(item);
                m_items.Add(new KeyValuePair<ToolStripItem, ICommand>(item, command));
            }
        }

        /// <summary>One command per ProgId, created and given the application once.</summary>
        private ICommand Command(string progId)
        {
            ICommand command;
            if (!m_commands.TryGetValue(progId, out command))
            {
                command = (ICommand)Interaction.CreateObject(progId);
                command.OnCreate(m_app);
                m_commands[progId] = command;
            }
            return command;
        }

        /// <summary>Shows the map's layers and each command's current Enabled state.</summary>
        public void RefreshView()
        {
            LayerList.Items.Clear();
            for (int i = 0; i < m_app.Map.LayerCount; i++)
                LayerList.Items.Add(m_app.Map.get_Layer(i).Name);
            foreach (var item in m_items)
                item.Key.Enabled = item.Value.Enabled;
        }
    }
}
