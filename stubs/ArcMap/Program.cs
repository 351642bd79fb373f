// Stand-in for the map application's start: sets the application that AppRef reaches, loads the
// add-in (SolbeNix.dll beside this program) into the window, and after start runs one call of a
// COM-callable add-in class when asked, as the host's macro facility would (several --macro run in order).
//   ArcMap.exe [--srid CODE] [--extent XMIN,YMIN,XMAX,YMAX] [--macro PROGID METHOD [ARGS...]]...
// A macro argument for a string array parameter is its elements separated by ';'.
namespace ArcMap
{
    using System;
    using System.Collections.Generic;
    using System.Globalization;
    using System.IO;
    using System.Linq;
    using System.Reflection;
    using System.Windows.Forms;
    using ESRI.ArcGIS.Framework;
    using ESRI.ArcGIS.Geometry;
    using Microsoft.VisualBasic;

    public static class Program
    {
        [STAThread]
        public static int Main(string[] args)
        {
            int srid = 4326;
            var extent = new Envelope { XMin = -180, YMin = -90, XMax = 180, YMax = 90 };
            var macros = new List<string[]>();
            for (int i = 0; i < args.Length; i++)
            {
                if (args[i] == "--srid" && i + 1 < args.Length)
                    srid = int.Parse(args[++i], CultureInfo.InvariantCulture);
                else if (args[i] == "--extent" && i + 1 < args.Length)
                {
                    double[] v = args[++i].Split(',').Select(s => double.Parse(s, CultureInfo.InvariantCulture)).ToArray();
                    extent = new Envelope { XMin = v[0], YMin = v[1], XMax = v[2], YMax = v[3] };
                }
                else if (args[i] == "--macro" && i + 2 < args.Length)
                {
                    int end = Array.IndexOf(args, "--macro", i + 1);
                    macros.Add(args.Skip(i + 1).Take((end < 0 ? args.Length : end) - i - 1).ToArray());
                    i = (end < 0 ? args.Length : end) - 1;
                }
                else
                {
                    Console.Error.WriteLine("usage: ArcMap.exe [--srid CODE] [--extent XMIN,YMIN,XMAX,YMAX] [--macro PROGID METHOD [ARGS...]]...");
                    return 2;
                }
            }

            var app = new MxApplication(srid, extent);
            AppRef.Running = app;
            var window = new HostWindow(app);
            window.LoadAddIn(Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SolbeNix.dll")));
            if (macros.Count > 0)
                window.Shown += delegate
                {
                    window.BeginInvoke((Action)delegate
                    {
                        foreach (string[] macro in macros)
                        {
                            try { RunMacro(macro); }
                            catch (Exception e) { Console.Error.WriteLine(e); }
                        }
                        window.Enabled = true; // as after a command (see HostWindow)
                    });
                };
            Application.Run(window);
            return 0;
        }

        /// <summary>
        /// Creates the class by ProgId and calls the method with the given arguments, each converted
        /// to the parameter's type (strings, booleans, numbers, string arrays); optional parameters
        /// left out take their defaults. Prints what it returns.
        /// </summary>
        public static object RunMacro(string[] macro)
        {
            object target = Interaction.CreateObject(macro[0]);
            string[] values = macro.Skip(2).ToArray();
            MethodInfo method = target.GetType().GetMethods().First(m => m.Name == macro[1]
                && m.GetParameters().Count(p => !p.IsOptional) <= values.Length && values.Length <= m.GetParameters().Length);
            object[] arguments = method.GetParameters().Select((p, i) => i < values.Length ? Argument(values[i], p) : p.DefaultValue).ToArray();
            object result = method.Invoke(target, arguments);
            Console.WriteLine("{0}.{1} returned {2}", macro[0], macro[1], result);
            Console.Out.Flush();
            return result;
        }

        /// <summary>The value for the parameter; a string array takes the value's ';'-separated parts.</summary>
        private static object Argument(string value, ParameterInfo parameter)
        {
            Type type = parameter.ParameterType.IsByRef ? parameter.ParameterType.GetElementType() : parameter.ParameterType;
            if (type == typeof(string[]))
                return value.Split(';');
            return Convert.ChangeType(value, type, CultureInfo.InvariantCulture);
        }
    }
}
