/*
 * Receives each ITNBXEvents callback and re-raises it on the parent AxRENVINIA5250X through that
 * parent's matching RaiseOn method, with the parent as sender and a new empty EventArgs. The only
 * state is the parent reference, so callbacks are independent and may arrive in any order.
 */
using AxQuadator;
using System;
using Inter=Quadator;
using System.Windows.Forms;

namespace AxQuadator
{
	public class AxRENVINIA5250XEventMulticaster: Inter.ITNBXEvents 
	{

		/// <summary>
		/// Set once by the constructor and dereferenced by every callback, so a null parent makes
		/// each callback throw NullReferenceException.
		/// </summary>
		private AxRENVINIA5250X parent;

		public  AxRENVINIA5250XEventMulticaster(AxRENVINIA5250X parent) 
		{
			this.parent=parent;
		}

		/// <summary>
		/// No callback here takes arguments, so handlers learn only which event fired, not any
		/// accompanying value.
		/// </summary>
		public virtual void OnMessageWaitingOff()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnMessageWaitingOff(parent, e);
		}
		public virtual void OnMessageWaitingOn()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnMessageWaitingOn(parent, e);
		}
		public virtual void OnSendAid()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnSendAid(parent, e);
		}
		public virtual void OnSystemUnLock()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnSystemUnLock(parent, e);
		}
		public virtual void OnSystemLock()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnSystemLock(parent, e);
		}
		public virtual void OnScreenChange()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnScreenChange(parent, e);
		}
		public virtual void OnSessionState()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnSessionState(parent, e);
		}
		public virtual void OnDisconnect()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnDisconnect(parent, e);
		}
		public virtual void OnConnectionFail()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnConnectionFail(parent, e);
		}
		public virtual void OnConnect()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnConnect(parent, e);
		}
	}
}
