/*
 * Exercises _DHttpDownEvents_EventProvider against a fake that acts as both connection point
 * container and connection point. The fake records the requested interface ID and stores each
 * advised sink under its cookie. The test subscribes six handlers and fires every callback on
 * every sink. It then removes one handler and disposes the provider, checking which sinks remain
 * advised at each stage.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;
using HTTPDOWNLib;
using Xunit;

public class EventProviderTests
{
    // Test double for the control's connection point container and its one connection point.
    class FakeControl : IConnectionPointContainer, IConnectionPoint
    {
        public Guid Requested;
        public readonly Dictionary<int, _DHttpDownEvents> Sinks = new Dictionary<int, _DHttpDownEvents>();
        /// <summary>
        /// Cookies start at 100 and rise by one per Advise, so each sink gets a distinct key in
        /// Sinks.
        /// </summary>
        int next = 100;

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) { Requested = riid; ppCP = this; }
        public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = next++; Sinks.Add(pdwCookie, (_DHttpDownEvents)pUnkSink); }
        /// <summary>
        /// The assertion makes unadvising an unknown or already removed cookie fail the test.
        /// </summary>
        public void Unadvise(int dwCookie) { Assert.True(Sinks.Remove(dwCookie)); }
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotSupportedException(); }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotSupportedException(); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotSupportedException(); }
    }

    [Fact]
    public void EachHandlerGetsItsOwnSinkAndOnlyItsOwnCallbacks()
    {
        var control = new FakeControl();
        var provider = new _DHttpDownEvents_EventProvider(control);
        _DHttpDownEvents_Event events = provider;
        var seen = new List<string>();
        _DHttpDownEvents_OnErrorEventHandler first = (code, text) => seen.Add("first " + code + " " + text);
        _DHttpDownEvents_OnErrorEventHandler second = (code, text) => seen.Add("second " + code);
        events.OnError += first;
        events.OnError += second;
        events.OnTaskStart += id => seen.Add("start " + id);
        events.OnProgressChange += (id, percent, bytes) => seen.Add("progress " + id + " " + percent + " " + bytes);
        events.OnTaskComplate += id => seen.Add("complete " + id);
        events.OnAllTaskComplate += () => seen.Add("all");

        Assert.Equal(typeof(_DHttpDownEvents).GUID, control.Requested);
        // Six handlers over five events yield six sinks: one helper per subscription, two of them
        // for OnError.
        Assert.Equal(6, control.Sinks.Count);
        foreach (var sink in control.Sinks.Values)
        {
            sink.OnError(5, "x");
            sink.OnTaskStart(1);
            sink.OnProgressChange(1, 40, 300);
            sink.OnTaskComplate(1);
            sink.OnAllTaskComplate();
        }
        // Each handler is expected once, not once per sink. The outer loop walks the sinks in the
        // order they were added, and each sink is expected to reach only its own handler.
        Assert.Equal(new[] { "first 5 x", "second 5", "start 1", "progress 1 40 300", "complete 1", "all" }, seen);

        seen.Clear();
        events.OnError -= first;
        // Removing first unadvises exactly one sink; the others keep the connection point in use.
        Assert.Equal(5, control.Sinks.Count);
        foreach (var sink in control.Sinks.Values)
            sink.OnError(6, "y");
        Assert.Equal(new[] { "second 6" }, seen);

        provider.Dispose();
        // Dispose unadvises the five remaining cookies, and the fake deletes each one.
        Assert.Empty(control.Sinks);
    }
}
