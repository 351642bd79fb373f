// Part 003's event interop: providers hand handlers to the source and take them back, sink helpers call
// their delegates, Dispose tears down, and values handed back reach the source.
namespace gardaLor.Tests
{
    using System;
    using System.Linq;
    using System.Reflection;
    using Xunit;

    public class EventTests
    {
        [Theory]
        [InlineData(typeof(IActiveViewEvents_Event))]
        [InlineData(typeof(IAnnotationErrorEvents_Event))]
        [InlineData(typeof(IARControlEvents_Event))]
        [InlineData(typeof(IBasicOverposterEvents_Event))]
        [InlineData(typeof(IComPropertySheetEvents_Event))]
        [InlineData(typeof(ICustomizeDialogEvents_Event))]
        [InlineData(typeof(IDisplayEvents_Event))]
        [InlineData(typeof(IERasterStatus_Event))]
        [InlineData(typeof(IFeatureLayerSelectionEvents_Event))]
        [InlineData(typeof(IFeatureProgress_Event))]
        [InlineData(typeof(IGeoReferenceEvents_Event))]
        [InlineData(typeof(IGlobeDisplayEvents_Event))]
        [InlineData(typeof(IGraphicsContainerEvents_Event))]
        [InlineData(typeof(ILayerEvents_Event))]
        [InlineData(typeof(IMapControlEvents2_Event))]
        [InlineData(typeof(IMapEvents2_Event))]
        [InlineData(typeof(IMapEvents3_Event))]
        [InlineData(typeof(IMapEvents_Event))]
        [InlineData(typeof(IMapFrameEvents_Event))]
        [InlineData(typeof(IMapSurroundEvents_Event))]
        [InlineData(typeof(INAContextEvents_Event))]
        [InlineData(typeof(INetworkLoaderProgress_Event))]
        [InlineData(typeof(IObjectClassEvents_Event))]
        [InlineData(typeof(IObjectClassSchemaEvents_Event))]
        [InlineData(typeof(IOperationProgress_Event))]
        [InlineData(typeof(IPageEvents_Event))]
        [InlineData(typeof(IPageLayoutControlEvents_Event))]
        [InlineData(typeof(IRasterDataManagementEvents_Event))]
        [InlineData(typeof(IRasterStatus2_Event))]
        [InlineData(typeof(IRasterStatus_Event))]
        [InlineData(typeof(IRasterStatusEvent2_Event))]
        [InlineData(typeof(IRasterStatusEvent_Event))]
        [InlineData(typeof(IRealTimeFeedEvents_Event))]
        [InlineData(typeof(IRealTimeFeedManagerEvents_Event))]
        [InlineData(typeof(IRelationshipClassEvents_Event))]
        [InlineData(typeof(IRepairConnectivityProgressEvents_Event))]
        [InlineData(typeof(IReplicaProgress_Event))]
        [InlineData(typeof(ISceneControlEvents_Event))]
        [InlineData(typeof(ISceneGraphEvents_Event))]
        [InlineData(typeof(ISceneGraphEventsDisp_Event))]
        [InlineData(typeof(ISceneRendererEvents_Event))]
        [InlineData(typeof(ISelectionEvents_Event))]
        [InlineData(typeof(ITOCBuddyEvents_Event))]
        [InlineData(typeof(ITOCControlEvents_Event))]
        [InlineData(typeof(IToolbarControlEvents_Event))]
        [InlineData(typeof(ITopologyClassEvents_Event))]
        [InlineData(typeof(ITransformEvents_Event))]
        [InlineData(typeof(IVersionEvents2_Event))]
        [InlineData(typeof(IWMSClientEvents_Event))]
        [InlineData(typeof(IWorkspaceEditEvents_Event))]
        [InlineData(typeof(IWorkspaceEvents_Event))]
        public void HandlersHearTheSourceUntilRemoved(Type eventInterface)
        {
            var events = new Events(eventInterface);
            var names = events.Names.ToList();
            // Handler 1's delegates are kept by event name, since Remove needs the same delegate
            // that was added.
            var first = names.ToDictionary(n => n, n => events.Add(n, 1));
            foreach (string name in names) events.Add(name, 2);
            // Each event must be heard by handler 1 and then handler 2, exactly as
            // "name#1,name#2". Any other sequence, or an argument other than the one fired,
            // becomes a fault.
            foreach (string name in names) events.Fire(name, 1, 2);
            foreach (string name in names) events.Remove(name, first[name]);
            // After handler 1 is removed, only handler 2 may hear each event.
            foreach (string name in names) events.Fire(name, 2);
            Assert.Empty(events.Faults);
            // With handler 2 still on every event, the connection point must hold one sink per
            // event, so removing handler 1 also took its sink away.
            Assert.Equal(names.Count, events.Sinks);
        }

        [Fact]
        public void SinkHelpersWithoutProviderCallTheirDelegates()
        {
            var events = new Events();
            // Picks each *_SinkHelper type that has no type in the assembly under the same name
            // with _EventProvider in place of _SinkHelper.
            var sinks = typeof(ILayerEvents_SinkHelper).Assembly.GetTypes()
                .Where(t => t.Name.EndsWith("_SinkHelper") && t.Assembly.GetType(t.FullName.Replace("_SinkHelper", "_EventProvider")) == null).ToList();
            Assert.NotEmpty(sinks);
            foreach (Type type in sinks)
                foreach (MethodInfo method in type.GetInterfaces().Single().GetMethods())
                {
                    // A fresh sink for each method, built through a constructor that may be
                    // non-public.
                    object sink = Activator.CreateInstance(type, true);
                    object[] args = method.GetParameters().Select((p, i) => Events.Sample(p.ParameterType, i)).ToArray();
                    // The first call runs with the delegate field unset. It must not throw and
                    // must record nothing, since Heard below has to return a single call.
                    method.Invoke(sink, args);
                    FieldInfo field = type.GetField("m_" + method.Name + "Delegate");
                    // Handler 1 goes into the field named m_ plus the method name plus Delegate,
                    // which the second call must now reach.
                    field.SetValue(sink, events.Handler(field.FieldType, method.Name, 1));
                    method.Invoke(sink, args);
                    // Heard also clears the log, so each method starts from an empty record.
                    Assert.Equal(method.Name + "#1", events.Heard);
                }
        }

        [Fact]
        public void DisposeUnadvisesEverySink()
        {
            foreach (Type eventInterface in Events.Interfaces)
            {
                var events = new Events(eventInterface);
                foreach (string name in events.Names) events.Add(name, 1);
                // Record.Exception catches whatever Dispose throws, so the sink count can still be
                // checked afterwards.
                Exception e = Record.Exception(() => ((IDisposable)events.Provider).Dispose());
                // The connection point is released last, which Mono refuses for the managed stand-in
                // (a finalizer run through Dispose swallows that).
                Assert.True(e == null || (e is TargetInvocationException ? e.InnerException : e) is ArgumentException, eventInterface.Name);
                // No sinks may remain, even when Dispose threw.
                Assert.True(events.Sinks == 0, eventInterface.Name);
            }
        }

        [Fact]
        public void ReturnedAndByReferenceValuesReachTheSource()
        {
            // Counts the events that were checked, so the test fails at the end rather than
            // passing when no event has a return value or a by-reference parameter.
            int checkedEvents = 0;
            foreach (Type eventInterface in Events.Interfaces)
            {
                var events = new Events(eventInterface);
                foreach (string name in events.Names)
                {
                    MethodInfo method = events.SourceInterface.GetMethod(name);
                    // Events with no return value and no by-reference parameter have nothing to
                    // hand back, so they are skipped.
                    if (method.ReturnType == typeof(void) && !method.GetParameters().Any(p => p.ParameterType.IsByRef))
                        continue;
                    // The handler returns and writes Sample values with seed 90, such as 97 for an
                    // int or 90.5 for a double, while the source fires seeds 0, 1, 2 and so on by
                    // position.
                    events.Add(name, 1);
                    object result = events.Fire(name, 1);
                    if (method.ReturnType != typeof(void))
                        Assert.True(Events.Same(Events.Sample(method.ReturnType, 90), result), eventInterface.Name + " " + name);
                    foreach (ParameterInfo p in method.GetParameters().Where(p => p.ParameterType.IsByRef))
                        Assert.True(Events.Same(Events.Sample(p.ParameterType, 90), events.Reply[p.Position]), eventInterface.Name + " " + name + " " + p.Name);
                    checkedEvents++;
                }
                // Fire also logs wrong hearers and changed arguments as faults, and these are
                // checked once per interface.
                Assert.Empty(events.Faults);
            }
            Assert.NotEqual(0, checkedEvents);
        }
    }
}
