// Stand-in for the Renvinia control RenviniaXTrace (outside code, not to be had): a trace window of
// its own (a top-level form with a list) that lists each Trace(msg) line and every line the linked
// session (TelnetControl) sends to or reads from the host. ShowTrace and HideTrace show and hide
// it; as a control docked in its host, it also follows the host's Visible.
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Quadator;

namespace ControlStubs
{
	[Guid("1AACA556-8FC5-11D4-B80B-000021482A7C")]
	public class RenviniaXTrace : Control, IRenviniaXTrace
	{
		private readonly Form window = new Form { Text = "Trace", StartPosition = FormStartPosition.Manual, Location = new Point(0, 0), Size = new Size(560, 320), ShowInTaskbar = false };
		private readonly ListBox lines = new ListBox { Dock = DockStyle.Fill, IntegralHeight = false, BackColor = SystemColors.Window, Font = new Font(FontFamily.GenericMonospace, 8.25f) };
		private Session session;

		public RenviniaXTrace()
		{
			window.Controls.Add(lines);
			// Closing the window only hides it, so ShowTrace brings it back with its lines.
			window.FormClosing += (sender, e) =>
			{
				if (e.CloseReason == CloseReason.UserClosing)
				{
					e.Cancel = true;
					window.Hide();
				}
			};
		}

		/// <summary>
		/// The trace window (for a look at what it lists).
		/// </summary>
		public Form Window => window;

		public object TelnetControl
		{
			set
			{
				if (session != null)
					session.Traffic -= Trace;
				session = Wrapped.Behind(value) as Session;
				if (session != null)
					session.Traffic += Trace;
			}
		}

		public void Trace(string Msg)
		{
			lines.TopIndex = lines.Items.Add(Msg);
		}

		public void ShowTrace() => window.Show();

		public void HideTrace() => window.Hide();

		public void AboutBox()
		{
			MessageBox.Show("Renvinia trace control (stand-in for this machine)", "About");
		}

		/// <summary>
		/// Docked in its host, it follows the host's Visible: the window shows and hides with it.
		/// </summary>
		protected override void OnParentChanged(EventArgs e)
		{
			base.OnParentChanged(e);
			Parent?.SendToBack(); // behind the form's other controls (an emulator screen), so only the window is seen
			if (Parent != null)
				Parent.VisibleChanged += (sender, args) =>
				{
					if (!window.IsDisposed)
						window.Visible = ((Control)sender).Visible;
				};
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				TelnetControl = null;
				window.Dispose();
			}
			base.Dispose(disposing);
		}

		// Members no program calls.
		public int GetControlHandle() => throw new NotSupportedException();
		public void TraceEx(int Kind, string Msg) => throw new NotSupportedException();
		public object AsVariant() => throw new NotSupportedException();
		public void SetControlHandle(int Value) => throw new NotSupportedException();
	}
}
