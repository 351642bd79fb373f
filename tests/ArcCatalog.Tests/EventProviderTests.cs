/*
 * Checks the ArcCatalog event providers over an EventSource. Handlers added through a provider's
 * add_ methods hear the events the source fires, in the order they were added, until that same
 * delegate is removed. OnContextMenu's out flag or bool return gets back to the caller, and a
 * missing handler leaves the host's flag as it was. Dispose detaches every sink.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using ESRI.ArcGIS;
using ESRI.ArcGIS.ArcCatalog;
using ESRI.ArcGIS.Framework;
using Xunit;

public class EventProviderTests
{
    /// <summary>
    /// xUnit makes a new instance for each test, so each test starts with its own source and an
    /// empty call log.
    /// </summary>
    private readonly EventSource source = new EventSource();
    private readonly List<string> calls = new List<string>();

    [Fact]
    public void DocumentEventsReachTheirHandlers()
    {
        var provider = source.Events<IGxDocumentEvents_Event>();
        provider.add_ActiveViewChanged(() => calls.Add("view"));
        provider.add_NewDocument(() => calls.Add("new"));
        provider.add_OpenDocument(() => calls.Add("open"));
        // Kept in a variable because remove_CloseDocument needs this same delegate, while the
        // second CloseDocument lambda is a separate delegate that stays.
        IGxDocumentEvents_CloseDocumentEventHandler close = () => calls.Add("close");
        provider.add_CloseDocument(close);
        provider.add_CloseDocument(() => calls.Add("close2"));
        provider.add_OnContextMenu((int x, int y, out bool handled) => { calls.Add("menu " + x + "," + y); handled = true; });

        foreach (var name in new[] { "ActiveViewChanged", "NewDocument", "OpenDocument", "CloseDocument" })
            source.Fire(typeof(IGxDocumentEvents), name);
        // The source writes the handler's out value back into args[2], false going in and true
        // coming out, which the last assertion reads.
        var args = new object[] { 3, 4, false };
        source.Fire(typeof(IGxDocumentEvents), "OnContextMenu", args);
        provider.remove_CloseDocument(close);
        source.Fire(typeof(IGxDocumentEvents), "CloseDocument");

        // After close is removed, the final CloseDocument reaches only close2, which gives the
        // trailing entry.
        Assert.Equal(new[] { "view", "new", "open", "close", "close2", "menu 3,4", "close2" }, calls);
        Assert.True((bool)args[2]);
    }

    [Fact]
    public void ContextMenuWithNoHandlerKeepsTheHostsFlag()
    {
        // Only a NewDocument handler exists, so no OnContextMenu handler runs and args[2] keeps
        // the true it was fired with.
        source.Events<IGxDocumentEvents_Event>().add_NewDocument(() => { });
        var args = new object[] { 1, 2, true };
        source.Fire(typeof(IGxDocumentEvents), "OnContextMenu", args);
        Assert.True((bool)args[2]);
    }

    [Fact]
    public void DispatchEventsReachTheirHandlers()
    {
        var provider = source.Events<IGxDocumentEventsDisp_Event>();
        provider.add_ActiveViewChanged(() => calls.Add("view"));
        provider.add_NewDocument(() => calls.Add("new"));
        provider.add_OpenDocument(() => calls.Add("open"));
        provider.add_CloseDocument(() => calls.Add("close"));
        IGxDocumentEventsDisp_VBAResetEventHandler reset = () => calls.Add("reset");
        provider.add_VBAReset(reset);
        provider.add_VBAReset(() => calls.Add("reset2"));
        provider.add_OnContextMenu((x, y) => { calls.Add("menu " + x + "," + y); return true; });

        foreach (var name in new[] { "ActiveViewChanged", "NewDocument", "OpenDocument", "CloseDocument", "VBAReset" })
            source.Fire(typeof(IGxDocumentEventsDisp), name);
        // The OnContextMenu handler was added last, so the test takes the last sink at the
        // dispatch interface's connection point and calls it directly to get the handler's bool.
        var menuSink = source.Point(typeof(IGxDocumentEventsDisp).GUID).Sinks.Last();
        bool handled = ((IGxDocumentEventsDisp)menuSink).OnContextMenu(5, 6);
        provider.remove_VBAReset(reset);
        source.Fire(typeof(IGxDocumentEventsDisp), "VBAReset");

        Assert.Equal(new[] { "view", "new", "open", "close", "reset", "reset2", "menu 5,6", "reset2" }, calls);
        Assert.True(handled);
    }

    [Fact]
    public void InitializedReachesItsHandler()
    {
        source.Events<IApplicationStatusEvents_Event>().add_Initialized(() => calls.Add("init"));
        source.Fire(typeof(IApplicationStatusEvents), "Initialized");
        Assert.Equal(new[] { "init" }, calls);
    }

    [Fact]
    public void DisposeUnadvisesEverySink()
    {
        var provider = source.Events<IGxDocumentEvents_Event>();
        provider.add_NewDocument(() => calls.Add("new"));
        provider.add_CloseDocument(() => calls.Add("close"));
        ((IDisposable)provider).Dispose();
        source.Fire(typeof(IGxDocumentEvents), "NewDocument");
        // NewDocument is fired after Dispose and reaches no handler, and the connection point
        // holds no sinks.
        Assert.Empty(source.Point(typeof(IGxDocumentEvents).GUID).Sinks);
        Assert.Empty(calls);
    }
}
