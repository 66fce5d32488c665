/*
 * Checks the generated event providers against Point, a hand-written object that acts as both the
 * connection point container and the connection point. Point counts FindConnectionPoint calls,
 * records the IID it was asked for, and keeps advised sinks under cookies numbered 1, 2 and so on.
 * The first test shows that one lookup serves every handler, that each handler gets its own sink,
 * and that removing a handler unadvises only that sink's cookie. The second test shows that
 * removing a handler that was never added leaves the advised sinks unchanged.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using Quadator;
using Xunit;

namespace QuadatorTests
{
	public class EventProviderTests
	{
		// A connection point container of our own: records what the provider asks of it.
		private sealed class Point : UCOMIConnectionPointContainer, UCOMIConnectionPoint
		{
			public int Lookups;
			public Guid Iid;
			public readonly Dictionary<int, object> Sinks = new Dictionary<int, object>();
			private int next;

			/// <summary>
			/// The container returns itself as the point, so every Advise and Unadvise call lands
			/// in Sinks.
			/// </summary>
			public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP) { Lookups++; Iid = riid; ppCP = this; }
			public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = ++next; Sinks.Add(pdwCookie, pUnkSink); }
			/// <summary>
			/// Unadvising a cookie that was never handed out fails the test.
			/// </summary>
			public void Unadvise(int dwCookie) { Assert.True(Sinks.Remove(dwCookie)); }
			/// <summary>
			/// The members below throw, so any unexpected call from a provider fails the test.
			/// </summary>
			public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum) => throw new NotSupportedException();
			public void GetConnectionInterface(out Guid pIID) => throw new NotSupportedException();
			public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC) => throw new NotSupportedException();
			public void EnumConnections(out UCOMIEnumConnections ppEnum) => throw new NotSupportedException();
		}

		[Fact]
		public void EachHandlerGetsItsOwnSinkAndLeavesByItsCookie()
		{
			var point = new Point();
			ITNBXEvents_Event events = new ITNBXEvents_EventProvider(point);
			int connects = 0, disconnects = 0;
			ITNBXEvents_OnConnectEventHandler onConnect = () => connects++;
			ITNBXEvents_OnDisconnectEventHandler onDisconnect = () => disconnects++;

			events.OnConnect += onConnect;
			events.OnDisconnect += onDisconnect;

			Assert.Equal(1, point.Lookups);
			Assert.Equal(typeof(ITNBXEvents).GUID, point.Iid);
			Assert.Equal(2, point.Sinks.Count);
			// Both methods are called on every sink, yet each count ends at 1, so each sink
			// forwards only the handler it was advised for.
			foreach (ITNBXEvents sink in point.Sinks.Values)
			{
				sink.OnConnect();
				sink.OnDisconnect();
			}
			Assert.Equal(1, connects);
			Assert.Equal(1, disconnects);

			// The first handler's sink leaves; the other stays advised and the point stays open.
			events.OnConnect -= onConnect;
			// Cookie 2 is the OnDisconnect sink, which was advised second.
			Assert.Equal(new[] { 2 }, point.Sinks.Keys);
			Assert.Equal(1, point.Lookups);

			// The last one releases the connection point, which only a COM object allows.
			Assert.Throws<ArgumentException>(() => events.OnDisconnect -= onDisconnect);
			// The sink was still unadvised before the release threw.
			Assert.Empty(point.Sinks);
		}

		[Fact]
		public void RemovingAHandlerThatWasNeverAddedChangesNothing()
		{
			var point = new Point();
			var events = new IRenviniaXMacroEvents_EventProvider(point);
			IRenviniaXMacroEvents_OnStartPlayingEventHandler added = () => { };
			events.OnStartPlaying += added;

			// A new lambda is a different delegate from the one added, so no sink matches and none
			// is unadvised.
			events.OnStopPlaying -= () => { };
			events.OnStartPlaying -= () => { };

			Assert.Single(point.Sinks);

			// Before the first add there is no helper list yet: a removal does nothing either.
			new ITNBXEvents_EventProvider(point).remove_OnConnect(() => { });
			new IRenvinia3287XEvents_EventProvider(point).remove_OnDisconnect(() => { });
			new IRenvinia3812XEvents_EventProvider(point).OnDataAvailable -= () => { };
			new IRenviniaXIndFileEvents_EventProvider(point).remove_OnAborting(() => { });
			Assert.Single(point.Sinks);
		}
	}
}
