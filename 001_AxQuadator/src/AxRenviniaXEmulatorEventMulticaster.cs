using AxQuadator;
using System;
using Inter=Quadator;
using System.Windows.Forms;

namespace AxQuadator
{
	/// <summary>
	/// Each IRenviniaXEmulatorEvents callback is raised again on the parent with the parent as sender
	/// and empty EventArgs, carrying no cursor position or mode value.
	/// </summary>
	public class AxRenviniaXEmulatorEventMulticaster: Inter.IRenviniaXEmulatorEvents 
	{

		private AxRenviniaXEmulator parent;

		public  AxRenviniaXEmulatorEventMulticaster(AxRenviniaXEmulator parent) 
		{
			this.parent=parent;
		}

		public virtual void OnCursorPos()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnCursorPos(parent, e);
		}
		public virtual void OnInsertModeChange()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnInsertModeChange(parent, e);
		}
		public virtual void OnInputInhibitChange()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnInputInhibitChange(parent, e);
		}
		public virtual void OnDblClick()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnDblClick(parent, e);
		}
		public virtual void OnClick()
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnOnClick(parent, e);
		}
	}
}
