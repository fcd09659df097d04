/*
 * Drives the dialer's event interface the way the control's connection point would, once through
 * the wrapper's multicaster and once through the sink helper, and checks what the handlers saw and
 * what came back. RaiseAll fires the five events in a fixed order with fixed starting values, so
 * each test compares the order of calls and the ref values returned. A last test checks how the
 * interop types Dialer, DialerClass, _DRasDialer and _DRasDialerEvents_Event relate.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using AxRasDialerCtrl;
using RasDialerCtrl;
using Xunit;

public class DialerTests
{
    // Calls each event as the control does, and returns what came back through ref.
    private static (short, string, short, short) RaiseAll(_DRasDialerEvents events)
    {
        // Handlers see these starting values, 678, "no answer", 0 and 3. A value no handler
        // changes comes back as it went in, which the empty-sink test relies on.
        short code = 678, response = 0, state = 3;
        string text = "no answer";
        events.Connect();
        events.LastError(ref code, ref text, ref response);
        events.Status(ref state);
        events.Timeout();
        events.Disconnect();
        return (code, text, response, state);
    }

    // The multicaster stands where the control's connection point calls it.
    [Fact]
    public void WrapperRaisesEachControlEventAndSendsHandlerEditsBack()
    {
        var dialer = new AxDialer();
        var seen = new List<string>();
        dialer.OnConnect += (s, e) => seen.Add("connect " + (s == dialer));
        dialer.OnDisconnect += (s, e) => seen.Add("disconnect " + (s == dialer));
        dialer.OnTimeout += (s, e) => seen.Add("timeout " + (s == dialer));
        dialer.OnLastError += (s, e) =>
        {
            seen.Add("lasterror " + (s == dialer) + " " + e.errorCode + " " + e.errorString);
            e.errorCode = 0;
            e.errorString = "handled";
            e.response = 1;
        };
        dialer.OnStatus += (s, e) => { seen.Add("status " + (s == dialer) + " " + e.state); e.state = 9; };

        var back = RaiseAll(new AxDialerEventMulticaster(dialer));

        // An entry ends in True only where the handler got the wrapper as sender, not the
        // multicaster.
        Assert.Equal(new[] { "connect True", "lasterror True 678 no answer", "status True 3", "timeout True", "disconnect True" }, seen);
        // The handlers' edits, 0, "handled", 1 and 9, must reach the caller through the ref
        // parameters.
        Assert.Equal((0, "handled", 1, 9), back);
    }

    [Fact]
    public void SinkHelperForwardsToDelegatesWithRefWriteBack()
    {
        // Passing true lets Activator use a non-public constructor.
        var sink = (_DRasDialerEvents_SinkHelper)Activator.CreateInstance(typeof(_DRasDialerEvents_SinkHelper), true);
        var seen = new List<string>();
        sink.m_ConnectDelegate = () => seen.Add("connect");
        sink.m_DisconnectDelegate = () => seen.Add("disconnect");
        sink.m_TimeoutDelegate = () => seen.Add("timeout");
        sink.m_LastErrorDelegate = (ref short c, ref string t, ref short r) => { seen.Add("lasterror " + c + " " + t); c = 1; t = "retry"; r = 2; };
        sink.m_StatusDelegate = (ref short s) => { seen.Add("status " + s); s = 4; };

        var back = RaiseAll(sink);

        Assert.Equal(new[] { "connect", "lasterror 678 no answer", "status 3", "timeout", "disconnect" }, seen);
        Assert.Equal((1, "retry", 2, 4), back);
    }

    [Fact]
    public void SinkHelperDropsEventsWithoutDelegate()
    {
        var sink = (_DRasDialerEvents_SinkHelper)Activator.CreateInstance(typeof(_DRasDialerEvents_SinkHelper), true);

        // With no delegate set, each event is expected to be dropped and every ref value returned
        // unchanged.
        Assert.Equal((678, "no answer", 0, 3), RaiseAll(sink));
    }

    [Fact]
    public void DialerIsTheCoclassInterfaceOfDialerClass()
    {
        // Dialer is tied to DialerClass by its CoClass attribute and shares _DRasDialer's GUID, so
        // both name the same COM interface.
        Assert.Equal(typeof(DialerClass), ((CoClassAttribute)Attribute.GetCustomAttribute(typeof(Dialer), typeof(CoClassAttribute))).CoClass);
        Assert.Equal(typeof(_DRasDialer).GUID, typeof(Dialer).GUID);
        Assert.True(typeof(Dialer).IsAssignableFrom(typeof(DialerClass)));
        Assert.True(typeof(_DRasDialerEvents_Event).IsAssignableFrom(typeof(Dialer)));
    }
}
