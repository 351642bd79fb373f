// Part 003's event jobs: providers hand handlers to the source and take them back, sink helpers call
// their delegates, Dispose tears down, and values handed back reach the source.
namespace gardaLor.Tests
{
    using System;
    using System.Linq;
    using System.Reflection;
    using Xunit;

    public class EventJobTests
    {
        [Theory]
        [InlineData(typeof(IActiveViewEvents_EventProvider))]
        [InlineData(typeof(IAnnotationErrorEvents_EventProvider))]
        [InlineData(typeof(IARControlEvents_EventProvider))]
        [InlineData(typeof(IBasicOverposterEvents_EventProvider))]
        [InlineData(typeof(IComPropertySheetEvents_EventProvider))]
        [InlineData(typeof(ICustomizeDialogEvents_EventProvider))]
        [InlineData(typeof(IDisplayEvents_EventProvider))]
        [InlineData(typeof(IERasterStatus_EventProvider))]
        [InlineData(typeof(IFeatureLayerSelectionEvents_EventProvider))]
        [InlineData(typeof(IFeatureProgress_EventProvider))]
        [InlineData(typeof(IGeoReferenceEvents_EventProvider))]
        [InlineData(typeof(IGlobeDisplayEvents_EventProvider))]
        [InlineData(typeof(IGraphicsContainerEvents_EventProvider))]
        [InlineData(typeof(ILayerEvents_EventProvider))]
        [InlineData(typeof(IMapControlEvents2_EventProvider))]
        [InlineData(typeof(IMapEvents2_EventProvider))]
        [InlineData(typeof(IMapEvents3_EventProvider))]
        [InlineData(typeof(IMapEvents_EventProvider))]
        [InlineData(typeof(IMapFrameEvents_EventProvider))]
        [InlineData(typeof(IMapSurroundEvents_EventProvider))]
        [InlineData(typeof(INAContextEvents_EventProvider))]
        [InlineData(typeof(INetworkLoaderProgress_EventProvider))]
        [InlineData(typeof(IObjectClassEvents_EventProvider))]
        [InlineData(typeof(IObjectClassSchemaEvents_EventProvider))]
        [InlineData(typeof(IOperationProgress_EventProvider))]
        [InlineData(typeof(IPageEvents_EventProvider))]
        [InlineData(typeof(IPageLayoutControlEvents_EventProvider))]
        [InlineData(typeof(IRasterDataManagementEvents_EventProvider))]
        [InlineData(typeof(IRasterStatus2_EventProvider))]
        [InlineData(typeof(IRasterStatus_EventProvider))]
        [InlineData(typeof(IRasterStatusEvent2_EventProvider))]
        [InlineData(typeof(IRasterStatusEvent_EventProvider))]
        [InlineData(typeof(IRealTimeFeedEvents_EventProvider))]
        [InlineData(typeof(IRealTimeFeedManagerEvents_EventProvider))]
        [InlineData(typeof(IRelationshipClassEvents_EventProvider))]
        [InlineData(typeof(IRepairConnectivityProgressEvents_EventProvider))]
        [InlineData(typeof(IReplicaProgress_EventProvider))]
        [InlineData(typeof(ISceneControlEvents_EventProvider))]
        [InlineData(typeof(ISceneGraphEvents_EventProvider))]
        [InlineData(typeof(ISceneGraphEventsDisp_EventProvider))]
        [InlineData(typeof(ISceneRendererEvents_EventProvider))]
        [InlineData(typeof(ISelectionEvents_EventProvider))]
        [InlineData(typeof(ITOCBuddyEvents_EventProvider))]
        [InlineData(typeof(ITOCControlEvents_EventProvider))]
        [InlineData(typeof(IToolbarControlEvents_EventProvider))]
        [InlineData(typeof(ITopologyClassEvents_EventProvider))]
        [InlineData(typeof(ITransformEvents_EventProvider))]
        [InlineData(typeof(IVersionEvents2_EventProvider))]
        [InlineData(typeof(IWMSClientEvents_EventProvider))]
        [InlineData(typeof(IWorkspaceEditEvents_EventProvider))]
        [InlineData(typeof(IWorkspaceEvents_EventProvider))]
        public void HandlersHearTheSourceUntilRemoved(Type provider)
        {
            var events = new Events(provider);
            var names = events.Names.ToList();
            var first = names.ToDictionary(n => n, n => events.Add(n, 1));
            foreach (string name in names) events.Add(name, 2);
            foreach (string name in names) events.Fire(name, 1, 2);
            foreach (string name in names) events.Remove(name, first[name]);
            foreach (string name in names) events.Fire(name, 2);
            Assert.Empty(events.Faults);
            Assert.Equal(names.Count, events.Sinks);
        }

        [Fact]
        public void SinkHelpersWithoutProviderCallTheirDelegates()
        {
            var events = new Events();
            var sinks = typeof(ILayerEvents_SinkHelper).Assembly.GetTypes()
                .Where(t => t.Name.EndsWith("_SinkHelper") && t.Assembly.GetType(t.FullName.Replace("_SinkHelper", "_EventProvider")) == null).ToList();
            Assert.NotEmpty(sinks);
            foreach (Type type in sinks)
                foreach (MethodInfo method in type.GetInterfaces().Single().GetMethods())
                {
                    object sink = Activator.CreateInstance(type, true);
                    object[] args = method.GetParameters().Select((p, i) => Events.Sample(p.ParameterType, i)).ToArray();
                    method.Invoke(sink, args);
                    FieldInfo field = type.GetField("m_" + method.Name + "Delegate");
                    field.SetValue(sink, events.Handler(field.FieldType, method.Name, 1));
                    method.Invoke(sink, args);
                    Assert.Equal(method.Name + "#1", events.Heard);
                }
        }

        [Fact]
        public void DisposeUnadvisesEverySink()
        {
            var providers = typeof(ILayerEvents_SinkHelper).Assembly.GetTypes().Where(t => t.Name.EndsWith("_EventProvider")
                && t.GetMethods(BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.DeclaredOnly).Any(m => m.Name == "Finalize" || m.Name == "Cleanup")).ToList();
            Assert.NotEmpty(providers);
            foreach (Type provider in providers)
            {
                var events = new Events(provider);
                foreach (string name in events.Names) events.Add(name, 1);
                Exception e = Record.Exception(() => ((IDisposable)events.Provider).Dispose());
                // The connection point is released last, which Mono refuses for the managed stand-in
                // (a finalizer run through Dispose swallows that).
                Assert.True(e == null || (e is TargetInvocationException ? e.InnerException : e) is ArgumentException, provider.Name);
                Assert.True(events.Sinks == 0, provider.Name);
            }
        }

        [Fact]
        public void ReturnedAndByReferenceValuesReachTheSource()
        {
            var providers = typeof(ILayerEvents_SinkHelper).Assembly.GetTypes().Where(t => t.Name.EndsWith("_EventProvider")).ToList();
            int checkedEvents = 0;
            foreach (Type provider in providers)
            {
                var events = new Events(provider);
                foreach (string name in events.Names)
                {
                    MethodInfo method = events.SourceInterface.GetMethod(name);
                    if (method.ReturnType == typeof(void) && !method.GetParameters().Any(p => p.ParameterType.IsByRef))
                        continue;
                    events.Add(name, 1);
                    object result = events.Fire(name, 1);
                    if (method.ReturnType != typeof(void))
                        Assert.True(Events.Same(Events.Sample(method.ReturnType, 90), result), provider.Name + " " + name);
                    foreach (ParameterInfo p in method.GetParameters().Where(p => p.ParameterType.IsByRef))
                        Assert.True(Events.Same(Events.Sample(p.ParameterType, 90), events.Reply[p.Position]), provider.Name + " " + name + " " + p.Name);
                    checkedEvents++;
                }
                Assert.Empty(events.Faults);
            }
            Assert.NotEqual(0, checkedEvents);
        }
    }
}
