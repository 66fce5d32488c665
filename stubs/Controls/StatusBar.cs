// Stand-in for the Renvinia status bar control RenviniaXStatusBar (outside code, not to be had): a
// control under the emulator showing the session's connection state, the lock indicator and the
// cursor's row and column.
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Quadator;

namespace ControlStubs
{
	[Guid("DC68E12B-8DD1-464C-B763-38BE09ED9422")]
	public class StatusBar : Control, IRenviniaXStatusBar
	{
		private Session session;

		public StatusBar()
		{
			// A font of its own, so the host's Font (which asks this control) does not ask back.
			Font = DefaultFont;
			SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
		}

		/// <summary>
		/// Repainted at once on each session event, so the lock shows while the host answers.
		/// </summary>
		public object TelnetControl
		{
			set
			{
				session = (Session)Wrapped.Behind(value);
				new SessionSink(session, name => Refresh());
			}
		}

		public object EmulatorControl { set => ((Emulator)Wrapped.Behind(value)).CursorMoved += Invalidate; }

		/// <summary>
		/// The texts of the three panels: connection state, lock, cursor row/column.
		/// </summary>
		public string[] Panels()
		{
			if (session == null || !session.IsConnected())
				return new[] { "Disconnected", "", "" };
			int cursor = session.EditFields.CursorPos;
			return new[] { $"Connected to {session.Host}:{session.Port} ({session.SessionState})", session.IsLocked ? "X SYSTEM" : "",
				$"Row {cursor / session.Cols + 1:00}  Col {cursor % session.Cols + 1:00}" };
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			string[] panels = Panels();
			int[] left = { 0, Width - 260, Width - 140 };
			for (int i = 0; i < panels.Length; i++)
			{
				var box = new Rectangle(left[i] + 2, 2, (i < 2 ? left[i + 1] : Width) - left[i] - 4, Height - 4);
				ControlPaint.DrawBorder3D(e.Graphics, box, Border3DStyle.SunkenOuter);
				TextRenderer.DrawText(e.Graphics, panels[i], Font, box, i == 1 ? Color.DarkRed : ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
			}
		}

		stdole.IFontDisp IRenviniaXStatusBar.Font => new AxQuadator.AxHost.FontDisp(Font);

		public void let_Font(stdole.IFontDisp Value) => Font = (Value as AxQuadator.AxHost.FontDisp)?.Font ?? DefaultFont;

		// Members no program calls.
		public void SetControlHandle(int Value) => throw new NotSupportedException();
		public int GetControlHandle() => throw new NotSupportedException();
		public object AsVariant() => throw new NotSupportedException();
		public bool ClassNameIs(string Name) => throw new NotSupportedException();
		public void AboutBox() => throw new NotSupportedException();
	}
}
