/*
 * Checks the VCProX event provider that passes COM connection-point events on to .NET event
 * handlers, using an in-memory fake source. The provider type is looked up by name and created by
 * reflection, with the fake as its constructor argument. The tests fire events through the fake
 * and count the sinks the provider advises and unadvises.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;
using VCProX;
using Xunit;

public class EventProviderTests
{
    /// <summary>An event source's connection point: keeps the sinks advised, fires on all of them.</summary>
    class Source : IConnectionPointContainer, IConnectionPoint
    {
        /// <summary>
        /// Sinks keyed by cookie; cookies start at 1 and grow by one with each Advise.
        /// </summary>
        public readonly Dictionary<int, object> Sinks = new Dictionary<int, object>();
        int _next;
        /// <summary>
        /// Returns itself for any interface id.
        /// </summary>
        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) { ppCP = this; }
        public void Advise(object pUnkSink, out int pdwCookie) { Sinks[pdwCookie = ++_next] = pUnkSink; }
        public void Unadvise(int dwCookie) { Sinks.Remove(dwCookie); }
        /// <summary>
        /// Iterates over a copy, so a handler may unadvise during firing without breaking the loop.
        /// </summary>
        public void Fire(Action<IvcproIpClientEvents> e) { foreach (object s in new List<object>(Sinks.Values)) e((IvcproIpClientEvents)s); }
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotSupportedException(); }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotSupportedException(); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotSupportedException(); }
    }

    static IvcproIpClientEvents_Event Provider(Source source)
    {
        Type t = typeof(IvcproIpClientEvents_Event).Assembly.GetType("VCProX.IvcproIpClientEvents_EventProvider");
        return (IvcproIpClientEvents_Event)Activator.CreateInstance(t, source);
    }

    [Fact]
    public void HandlersGetTheSinksEventsUntilRemoved()
    {
        Source source = new Source();
        IvcproIpClientEvents_Event provider = Provider(source);
        int connects = 0;
        string text = null;
        IvcproIpClientEvents_OnConnectEventHandler onConnect = () => connects++;
        provider.OnConnect += onConnect;
        provider.OnReceiveText += (id, t) => text = id + t;
        source.Fire(s => s.OnConnect());
        source.Fire(s => s.OnReceiveText(7, "hi"));
        provider.OnConnect -= onConnect;
        source.Fire(s => s.OnConnect());
        Assert.Equal(1, connects);
        Assert.Equal("7hi", text);
        // One sink must stay advised for the remaining OnReceiveText handler after the OnConnect
        // handler is removed.
        Assert.Single(source.Sinks);
    }

    [Fact]
    public void DisposeUnadvisesEverySink()
    {
        Source source = new Source();
        IvcproIpClientEvents_Event provider = Provider(source);
        provider.OnConnect += () => { };
        provider.OnDisconnect += () => { };
        ((IDisposable)provider).Dispose();
        // Dispose must unadvise every sink, even while handlers are still attached.
        Assert.Empty(source.Sinks);
    }
}
