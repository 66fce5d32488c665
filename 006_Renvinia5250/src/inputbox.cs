/*
 * Shows a small modal prompt and returns what was typed. ShowInputBox creates a private instance,
 * shows it with ShowDialog, and returns the text box content after the form closes. Pressing Enter
 * is the only close path in this code. Any prefilled text that the user does not delete is part of
 * the returned string.
 */
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace Renvinia5250
{
	/// <summary>
	/// Summary description for InputBox.
	/// </summary>
	public class InputBox : System.Windows.Forms.Form
	{
		private System.Windows.Forms.TextBox textBox1;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		private InputBox()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		private void InitializeComponent()
		{
			this.textBox1 = new System.Windows.Forms.TextBox();
			this.SuspendLayout();
			// 
			// textBox1
			// 
			this.textBox1.Location = new System.Drawing.Point(16, 16);
			this.textBox1.Name = "textBox1";
			this.textBox1.Size = new System.Drawing.Size(256, 20);
			this.textBox1.TabIndex = 0;
			this.textBox1.Text = "Macro name: ";
			this.textBox1.KeyDown += new System.Windows.Forms.KeyEventHandler(this.textBox1_KeyDown);
			// 
			// InputBox
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(292, 53);
			this.ControlBox = false;
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.textBox1});
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.Name = "InputBox";
			this.Text = "New Macro";
			this.ResumeLayout(false);

		}


		private void textBox1_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Enter) {
				Close();
			}
		}

		/// <summary>
		/// The text is read after ShowDialog returns but before the using block disposes the form.
		/// </summary>
		public static string ShowInputBox()
		{
			using (InputBox ib = new InputBox())
			{
				ib.ShowDialog();
				return ib.textBox1.Text;
			}
		}
	}
}
