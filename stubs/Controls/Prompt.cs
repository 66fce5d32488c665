// Stand-in plumbing for the Renvinia controls (outside code, not to be had): the small modal form
// in which the control stand-ins' editors (connection, screen, keyboard, file transfer) ask for
// their values.
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace ControlStubs
{
	public static class Prompt
	{
		/// <summary>
		/// One labelled box per value; OK gives the edited values, Cancel null. A value with line
		/// breaks gets a box of several lines.
		/// </summary>
		public static string[] Ask(string title, string[] labels, params string[] values)
		{
			using (var form = new Form { Text = title, FormBorderStyle = FormBorderStyle.FixedDialog, MinimizeBox = false, MaximizeBox = false, ShowInTaskbar = false, StartPosition = FormStartPosition.CenterParent })
			{
				var boxes = new TextBox[values.Length];
				int y = 10;
				for (int i = 0; i < values.Length; i++)
				{
					bool lines = values[i].Contains("\n");
					form.Controls.Add(new Label { Text = labels[i], Location = new Point(10, y + 3), AutoSize = true });
					boxes[i] = new TextBox { Text = values[i].Replace("\n", "\r\n"), Location = new Point(100, y), Width = 250, Multiline = lines, AcceptsReturn = lines, ScrollBars = lines ? ScrollBars.Vertical : ScrollBars.None };
					if (lines)
						boxes[i].Height = 240;
					form.Controls.Add(boxes[i]);
					y += boxes[i].Height + 8;
				}
				var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(194, y + 4) };
				var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new Point(275, y + 4) };
				form.Controls.AddRange(new Control[] { ok, cancel });
				form.AcceptButton = ok;
				form.CancelButton = cancel;
				form.ClientSize = new Size(360, y + 38);
				return form.ShowDialog() == DialogResult.OK ? boxes.Select(b => b.Text.Replace("\r\n", "\n")).ToArray() : null;
			}
		}
	}
}
