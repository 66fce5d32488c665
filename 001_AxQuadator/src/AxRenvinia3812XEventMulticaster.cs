/*
 * Forwards each callback of the Quadator.IRenvinia3812XEvents interface to the owning
 * AxRenvinia3812X control. Each of the six handlers builds an empty EventArgs and calls the
 * matching RaiseOn method on the parent, so listeners see the control, not this object, as sender.
 */
using System;

namespace AxQuadator
{
	public class AxRenvinia3812XEventMulticaster: Quadator.IRenvinia3812XEvents
	{
		/// <summary>
		/// Assigned only by the constructor; a null parent makes every handler throw
		/// NullReferenceException.
		/// </summary>
		private AxRenvinia3812X parent;
		public AxRenvinia3812XEventMulticaster(AxRenvinia3812X parent)
		{
			this.parent=parent;
		}//end constructor

		/// <summary>
		/// Handlers are virtual, so a subclass can intercept an event before or instead of
		/// forwarding it.
		/// </summary>
		public virtual void OnDataAvailable()
		{
			EventArgs e=new EventArgs();
			parent.RaiseOnOnDataAvailable(parent,e);
		}//end OnDataAvailable

		public virtual void OnEndDocument()
		{
			EventArgs e=new EventArgs();
			parent.RaiseOnOnEndDocument(parent,e);
		}//end OnEndDocument

		public virtual void OnStartDocument()
		{
			EventArgs e=new EventArgs();
			parent.RaiseOnOnStartDocument(parent,e);
		}//end OnStartDocument

		public virtual void OnConnectionFail()
		{
			EventArgs e=new EventArgs();
			parent.RaiseOnOnConnectionFail(parent,e);
		}//end OnConnectionFail

		public virtual void OnDisconnect()
		{
			EventArgs e=new EventArgs();
			parent.RaiseOnOnDisconnect(parent,e);
		}//end OnDisconnect

		public virtual void OnConnect()
		{
			EventArgs e=new EventArgs();
			parent.RaiseOnOnConnect(parent,e);
		}//end OnConnect
	}
}
