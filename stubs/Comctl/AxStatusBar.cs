// Stand-in for AxComctlLib.AxStatusBar, the ActiveX status bar of the Windows common controls,
// which is not to be had here (no COM under Mono). A plain control drawing its panels' text side
// by side; Panels(i) counts from 1 as the ActiveX collection does.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace AxComctlLib
{
	public class AxStatusBar : Control, ISupportInitialize
	{
		public AxStatusBar()
		{
			Panels = new PanelCollection(this);
			SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true);
		}

		[Browsable(false)]
		public PanelCollection Panels { get; }

		/// <summary>
		/// Kept for the designer files; the stand-in keeps no saved state.
		/// </summary>
		[Browsable(false)]
		public System.Windows.Forms.AxHost.State OcxState { get; set; }

		public void BeginInit()
		{
		}

		public void EndInit()
		{
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			int count = Math.Max(Panels.Count, 1);
			int width = ClientSize.Width / count;
			for (int i = 0; i < Panels.Count; i++)
			{
				Rectangle box = new Rectangle(i * width, 0, width - 2, ClientSize.Height);
				ControlPaint.DrawBorder3D(e.Graphics, box, Border3DStyle.SunkenOuter);
				box.Inflate(-3, 0);
				TextRenderer.DrawText(e.Graphics, Panels[i + 1].Text, Font, box, ForeColor,
					TextFormatFlags.VerticalCenter | TextFormatFlags.Left | TextFormatFlags.EndEllipsis);
			}
		}

		/// <summary>
		/// The panels, counted from 1; a panel asked for past the end is added.
		/// </summary>
		public class PanelCollection
		{
			private readonly List<Panel> panels = new List<Panel>();
			private readonly AxStatusBar owner;

			internal PanelCollection(AxStatusBar owner)
			{
				this.owner = owner;
			}

			public int Count => panels.Count;

			public Panel this[int index]
			{
				get
				{
					while (panels.Count < index)
						panels.Add(new Panel(owner));
					return panels[index - 1];
				}
			}
		}

		public class Panel
		{
			private readonly AxStatusBar owner;
			private string text = "";

			internal Panel(AxStatusBar owner)
			{
				this.owner = owner;
			}

			public string Text
			{
				get => text;
				set
				{
					text = value ?? "";
					owner.Invalidate();
				}
			}
		}
	}
}
