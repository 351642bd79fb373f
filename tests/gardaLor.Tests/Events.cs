// Drives part 003's providers and sink helpers by reflection: every event of an interface gets
// handlers that record their calls, and the stand-in source fires each event with distinct values.
namespace gardaLor.Tests
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Linq.Expressions;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Runtime.Remoting.Messaging;
    using System.Runtime.Remoting.Proxies;
    using ESRI.ArcGIS;

    internal class Events
    {
        public readonly EventSource Source = new EventSource();
        public readonly object Provider;
        public readonly Type SourceInterface;
        public readonly List<string> Faults = new List<string>();
        private readonly List<Tuple<string, int, object[]>> m_calls = new List<Tuple<string, int, object[]>>();

        public Events()
        {
        }

        /// <summary>The event interface's provider over the source, taken as a caller takes it.</summary>
        public Events(Type eventInterface)
        {
            Provider = typeof(EventSource).GetMethod("Events").MakeGenericMethod(eventInterface).Invoke(Source, null);
            SourceInterface = eventInterface.GetCustomAttribute<ComEventInterfaceAttribute>().SourceInterface;
        }

        /// <summary>Part 003's event interfaces (*_Event), each naming its provider.</summary>
        public static IEnumerable<Type> Interfaces
        {
            get { return typeof(ILayerEvents_Event).Assembly.GetTypes().Where(t => t.GetCustomAttribute<ComEventInterfaceAttribute>() != null); }
        }

        public IEnumerable<string> Names
        {
            get { return Provider.GetType().GetMethods().Where(m => m.Name.StartsWith("add_")).Select(m => m.Name.Substring(4)); }
        }

        public int Sinks { get { return Source.Point(SourceInterface.GUID).Sinks.Count(); } }

        public Delegate Add(string name, int handler)
        {
            MethodInfo add = Provider.GetType().GetMethod("add_" + name);
            Delegate d = Handler(add.GetParameters()[0].ParameterType, name, handler);
            add.Invoke(Provider, new object[] { d });
            return d;
        }

        public void Remove(string name, Delegate d)
        {
            Provider.GetType().GetMethod("remove_" + name).Invoke(Provider, new object[] { d });
        }

        /// <summary>Fires the event and checks that exactly the given handlers heard it, with the fired values.</summary>
        public object Fire(string name, params int[] heard)
        {
            MethodInfo method = SourceInterface.GetMethod(name);
            if (method == null) { Faults.Add(name + ": not an event of " + SourceInterface.Name); return null; }
            object[] args = method.GetParameters().Select((p, i) => Sample(p.ParameterType, i)).ToArray();
            object[] fired = (object[])args.Clone();
            m_calls.Clear();
            object result = Source.Fire(SourceInterface, name, args);
            // By-reference values may come back from an earlier handler; those are checked where they reach the source.
            bool[] byRef = method.GetParameters().Select(p => p.ParameterType.IsByRef).ToArray();
            foreach (var call in m_calls.Where(c => !Same(c.Item3, fired, byRef)))
                Faults.Add(name + ": handler got other arguments than the source fired");
            string got = Heard, want = string.Join(",", heard.Select(h => name + "#" + h));
            if (got != want) Faults.Add(name + ": heard by [" + got + "], expected [" + want + "]");
            Reply = args;
            return result;
        }

        /// <summary>The arguments as the source has them after the last Fire.</summary>
        public object[] Reply;

        /// <summary>A handler of the given delegate type that records its call, sets its by-reference
        /// parameters to Sample values and returns a Sample value.</summary>
        public Delegate Handler(Type type, string name, int handler)
        {
            MethodInfo invoke = type.GetMethod("Invoke");
            ParameterExpression[] ps = invoke.GetParameters().Select(p => Expression.Parameter(p.ParameterType, p.Name)).ToArray();
            var body = new List<Expression>();
            body.Add(Expression.Call(Expression.Constant(this), GetType().GetMethod("Record"), Expression.Constant(name), Expression.Constant(handler),
                Expression.NewArrayInit(typeof(object), ps.Select(p => Expression.Convert(p, typeof(object))))));
            body.AddRange(ps.Where(p => p.IsByRef).Select(p => Expression.Assign(p, Expression.Constant(Sample(p.Type, 90), p.Type))));
            body.Add(invoke.ReturnType == typeof(void) ? (Expression)Expression.Empty() : Expression.Constant(Sample(invoke.ReturnType, 90), invoke.ReturnType));
            return Expression.Lambda(type, Expression.Block(body), ps).Compile();
        }

        /// <summary>The calls since the last Fire or Heard, as "name#handler".</summary>
        public string Heard
        {
            get { string heard = string.Join(",", m_calls.Select(c => c.Item1 + "#" + c.Item2)); m_calls.Clear(); return heard; }
        }

        public void Record(string name, int handler, object[] args)
        {
            m_calls.Add(Tuple.Create(name, handler, args));
        }

        /// <summary>A value of the type that differs with seed, the same for the same seed; interfaces get an object that implements them.</summary>
        public static object Sample(Type type, int seed)
        {
            if (type.IsByRef) type = type.GetElementType();
            if (type == typeof(bool)) return seed % 2 == 0;
            if (type == typeof(string)) return "value " + seed;
            if (type == typeof(double)) return seed + 0.5;
            if (type.IsEnum) return Enum.ToObject(type, seed + 3);
            if (type.IsPrimitive) return Convert.ChangeType(seed + 7, type);
            object value;
            if (!s_samples.TryGetValue(Tuple.Create(type, seed), out value))
                s_samples[Tuple.Create(type, seed)] = value = type.IsInterface ? new Stand(type).GetTransparentProxy() : new object();
            return value;
        }

        private static readonly Dictionary<Tuple<Type, int>, object> s_samples = new Dictionary<Tuple<Type, int>, object>();

        public static bool Same(object[] a, object[] b, bool[] skip)
        {
            return a.Length == b.Length && a.Select((x, i) => skip[i] || Same(x, b[i])).All(s => s);
        }

        public static bool Same(object x, object y)
        {
            return ReferenceEquals(x, y) || (x is ValueType && x.Equals(y));
        }

        private class Stand : RealProxy
        {
            public Stand(Type type) : base(type) { }
            public override IMessage Invoke(IMessage msg) { throw new NotSupportedException(); }
        }
    }
}
