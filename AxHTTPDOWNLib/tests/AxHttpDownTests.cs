/*
 * Checks two behaviours of the AxHttpDown wrapper. Every listed method and property accessor is
 * expected to throw AxHost.InvalidActiveXStateException on a freshly constructed instance.
 * Callbacks on an AxHttpDownEventMulticaster built around that instance are expected to raise the
 * matching wrapper events, with the wrapper as sender and the arguments carried in the event args.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using AxHTTPDOWNLib;
using Xunit;

public class AxHttpDownTests
{
    [Fact]
    public void MembersThrowWhileNoControlIsAttached()
    {
        var ax = new AxHttpDown();
        // Each accessor sits in its own lambda so Assert.Throws runs them one at a time; getters
        // read into a local because a bare property read is not a valid statement.
        var calls = new List<Action>
        {
            () => ax.AddDownTask("http://localhost/a.bin", "a.bin", 2),
            () => ax.StopAllTask(),
            () => ax.ClearDownTask(),
            () => { var n = ax.MaxRunTaskNum; },
            () => ax.MaxRunTaskNum = 3,
            () => { var s = ax.UserId; },
            () => ax.UserId = "u",
            () => { var s = ax.UserRegCode; },
            () => ax.UserRegCode = "r",
        };
        foreach (var call in calls)
            Assert.Throws<AxHost.InvalidActiveXStateException>(call);
    }

    [Fact]
    public void MulticasterCallbacksRaiseTheMatchingEventsWithTheControlAsSender()
    {
        var ax = new AxHttpDown();
        var seen = new List<string>();
        ax.OnError += (s, e) => { Assert.Same(ax, s); seen.Add("error " + e.nErrorCode + " " + e.pszError); };
        ax.OnProgressChange += (s, e) => { Assert.Same(ax, s); seen.Add("progress " + e.nTaskId + " " + e.nPercentage + " " + e.nRecvBytes); };
        ax.OnTaskComplate += (s, e) => { Assert.Same(ax, s); seen.Add("complete " + e.nTaskId); };
        ax.OnAllTaskComplate += (s, e) => { Assert.Same(ax, s); seen.Add("all"); };
        ax.OnTaskStart += (s, e) => { Assert.Same(ax, s); seen.Add("start " + e.nTaskId); };

        var multicaster = new AxHttpDownEventMulticaster(ax);
        multicaster.OnTaskStart(7);
        multicaster.OnProgressChange(7, 50, 1024);
        multicaster.OnTaskComplate(7);
        multicaster.OnAllTaskComplate();
        multicaster.OnError(404, "not found");

        // The expected list fixes both order and argument mapping, e.g. OnProgressChange(7, 50,
        // 1024) must arrive as nTaskId 7, nPercentage 50, nRecvBytes 1024.
        Assert.Equal(new[] { "start 7", "progress 7 50 1024", "complete 7", "all", "error 404 not found" }, seen);
    }
}
