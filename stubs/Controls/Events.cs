// Stand-in plumbing for the Renvinia controls (outside code, not to be had): the connection point
// through which a control stand-in calls the event sinks advised on it, as a COM control does.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices.ComTypes;
using Quadator;

namespace ControlStubs
{
	public sealed class Events<T> : IConnectionPoint
	{
		private readonly IConnectionPointContainer owner;
		private readonly Dictionary<int, T> sinks = new Dictionary<int, T>();
		private int next;

		public Events(IConnectionPointContainer owner)
		{
			this.owner = owner;
		}

		/// <summary>
		/// The connection point for riid, as IConnectionPointContainer.FindConnectionPoint answers.
		/// </summary>
		public IConnectionPoint Find(Guid riid)
		{
			if (riid != typeof(T).GUID)
				throw new ArgumentException("No connection point for " + riid);
			return this;
		}

		/// <summary>
		/// Calls every advised sink, in the order they were advised.
		/// </summary>
		public void Raise(Action<T> call)
		{
			foreach (T sink in sinks.Values.ToList())
				call(sink);
		}

		public void Advise(object pUnkSink, out int pdwCookie)
		{
			pdwCookie = ++next;
			sinks.Add(pdwCookie, (T)pUnkSink);
		}

		public void Unadvise(int dwCookie)
		{
			sinks.Remove(dwCookie);
		}

		public void GetConnectionInterface(out Guid pIID)
		{
			pIID = typeof(T).GUID;
		}

		public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
		{
			ppCPC = owner;
		}

		public void EnumConnections(out IEnumConnections ppenum) => throw new NotSupportedException();
	}

	public static class Wrapped
	{
		/// <summary>
		/// A control handed to a stand-in's property is the Ax wrapper; the stand-in is behind it.
		/// </summary>
		public static object Behind(object control)
		{
			return control is AxQuadator.AxHost host ? host.GetOcx() : control;
		}
	}

	/// <summary>
	/// A sink that a stand-in advises on the session it is linked to, to follow its events by name.
	/// </summary>
	public sealed class SessionSink : ITNBXEvents
	{
		private readonly Action<string> on;

		public SessionSink(object session, Action<string> on)
		{
			this.on = on;
			new AxQuadator.AxHost.ConnectionPointCookie(session, this, typeof(ITNBXEvents));
		}

		public void OnConnect() => on(nameof(OnConnect));
		public void OnConnectionFail() => on(nameof(OnConnectionFail));
		public void OnDisconnect() => on(nameof(OnDisconnect));
		public void OnSessionState() => on(nameof(OnSessionState));
		public void OnScreenChange() => on(nameof(OnScreenChange));
		public void OnSystemLock() => on(nameof(OnSystemLock));
		public void OnSystemUnLock() => on(nameof(OnSystemUnLock));
		public void OnSendAid() => on(nameof(OnSendAid));
		public void OnMessageWaitingOn() => on(nameof(OnMessageWaitingOn));
		public void OnMessageWaitingOff() => on(nameof(OnMessageWaitingOff));
	}
}
