/*
 * Tests the 3270 demo's emulation form end to end against a sign-on host that this test process
 * starts itself. The static constructor runs once, before the first test instance. It starts that
 * host and also finds a port with no listener, then publishes both under the names s10host and
 * nohost in RENVINIA_HOSTS. xUnit builds a new instance for each test, so each test gets a fresh,
 * shown form whose private Telnet control and status bar are read by reflection. The tests click
 * the form's buttons and check the controls built for the host fields, finding them with Field;
 * Answer closes any modal box a click opens.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Windows.Forms;
using AxQuadator;
using Demo3270;
using Quadator;
using Xunit;

namespace Demo3270Tests
{
	/// <summary>
	/// Demo3270's emulation form, its handlers reached through its buttons, against the host
	/// stand-in's sign-on application started in this process.
	/// </summary>
	public class FrmEmulationTests : IDisposable
	{
		private readonly frmEmulation form = new frmEmulation();
		private readonly AxRENVINIA5250X telnet;
		private readonly StatusBar status;

		static FrmEmulationTests()
		{
			// Port 0 asks the system for any free port, so the real port is read back from
			// LocalEndpoint after Start.
			int port = ((IPEndPoint)HostStub.Program.Start("signon", 0).LocalEndpoint).Port;
			// Binding a free loopback port and stopping straight away leaves a port number with no
			// listener behind it, so a connect to nohost is expected to be refused.
			var nobody = new TcpListener(IPAddress.Loopback, 0);
			nobody.Start();
			int refused = ((IPEndPoint)nobody.LocalEndpoint).Port;
			nobody.Stop();
			// Entries take the form name=address:port and are separated by semicolons.
			Environment.SetEnvironmentVariable("RENVINIA_HOSTS", $"s10host=127.0.0.1:{port};nohost=127.0.0.1:{refused}");
		}

		public FrmEmulationTests()
		{
			// Private throws a NullReferenceException if the field is renamed, so every test then
			// fails in this constructor.
			telnet = (AxRENVINIA5250X)Private("Telnet");
			status = (StatusBar)Private("StbConnStatus");
			// Showing the form creates the window handles, which the Focused assertions need.
			form.Show();
		}

		public void Dispose()
		{
			telnet.Disconnect();
			form.Dispose();
		}

		[Fact]
		public void ConnectShowsConnectedThenLuLuAndEnablesDisconnect()
		{
			string atConnect = null;
			// The panel holds CONNECTED only for a moment before the session state replaces it, so
			// the handler records it at the moment OnConnect fires.
			telnet.OnConnect += (s, e) => atConnect = status.Panels[0].Text;
			// Typed in, with the caret after its last letter.
			form.cboCodePage.Text = "France";
			// 6 is the length of "France", so the caret sits after the last letter as if the name
			// had been typed.
			form.cboCodePage.SelectionStart = 6;

			Connect("s10host");

			Assert.Equal("France", telnet.ConversionTable);
			Assert.Equal("CONNECTED", atConnect);
			Assert.Equal("LU-LU", status.Panels[0].Text);
			Assert.True(form.cmdDisconnect.Enabled);
			Assert.False(form.cmdConnect.Enabled);
		}

		[Fact]
		public void ARefusedConnectionShowsConnectionFailedAndReenablesConnect()
		{
			Connect("nohost");

			Assert.Equal("CONNECTION FAILED", status.Panels[0].Text);
			Assert.True(form.cmdConnect.Enabled);
			Assert.False(form.cmdDisconnect.Enabled);
		}

		[Fact]
		public void TheHostScreenBecomesControlsAndTheLockPanelShowsXWaitUntilTheAnswer()
		{
			Connect("s10host");
			// A protected field becomes a Label and an input field becomes a TextBox; a
			// non-display input field gets '*' as its password character.
			Assert.IsType<Label>(Field(1, 37));
			Assert.IsType<TextBox>(Field(6, 53));
			Assert.Equal('*', ((TextBox)Field(7, 53)).PasswordChar);

			// The next screen disposes the controls of this one, but not the Telnet control.
			var previous = form.FrameDisplay.Controls.Cast<Control>().ToList();
			// The X-WAIT text exists only while the system is locked, so it is captured in
			// OnSystemLock; after the answer, the panel is empty again.
			string whileLocked = null;
			telnet.OnSystemLock += (s, e) => whileLocked = status.Panels[1].Text;
			form._btnAidKey_24.PerformClick();

			Assert.All(previous, c => Assert.True(c.IsDisposed));
			Assert.False(telnet.IsDisposed);
			Assert.Equal("X-WAIT", whileLocked);
			Assert.Equal("", status.Panels[1].Text);
			// The user box was left empty, so the host answers with an error on row 24.
			Assert.Equal("User must be entered.", Field(24, 2).Text);
		}

		[Fact]
		public void AnAidButtonSendsTheEditedBoxesAndShowsTheHostsNextScreen()
		{
			Connect("s10host");
			Field(6, 53).Text = "qsecofr";

			form._btnAidKey_24.PerformClick();

			// The host returns the name it received in upper case, which shows that the edited box
			// text was sent.
			Assert.Equal("Welcome, QSECOFR", Field(3, 2).Text);
		}

		[Fact]
		public void DisconnectClearsThePanelAndShowsDisconnected()
		{
			Connect("s10host");

			form.cmdDisconnect.PerformClick();

			// Disconnecting removes every field control from the display panel.
			Assert.Empty(form.FrameDisplay.Controls);
			Assert.Equal("DISCONNECTED", status.Panels[0].Text);
			Assert.True(form.cmdConnect.Enabled);
			Assert.False(telnet.IsConnected());
		}

		[Fact]
		public void AboutShowsTheSessionControlsAboutBox()
		{
			// The click opens a modal box, so it runs inside Answer, which closes that box and
			// returns it.
			Form box = Answer(form.cmdAbout.PerformClick);

			Assert.Equal("About", box?.Text);
		}

		[Fact]
		public void EachFieldBecomesItsControlAtItsCellInItsColoursWithTheCursorFieldFocused()
		{
			Connect("s10host");
			Control title = Field(1, 37), label = Field(6, 17), user = Field(6, 53), password = Field(7, 53);

			// Reverse: white on the field colour; otherwise the field colour on the panel's.
			Assert.Equal("Sign On", title.Text);
			Assert.Equal(ColorTranslator.FromOle(0xFF6040), title.BackColor);
			Assert.Equal(ColorTranslator.FromOle(0xFFFFFF), title.ForeColor);
			Assert.Equal(ColorTranslator.FromOle(0x00C000), label.ForeColor);
			Assert.Equal(form.FrameDisplay.BackColor, label.BackColor);
			// 8 by 16 pixel cells from 8, 8, rows 17 apart; the box as long as the field.
			Assert.Equal(new Rectangle(8 + 8 * 52, 8 + 17 * 6 - 1, 80, 16), user.Bounds);
			Assert.Equal(10, ((TextBox)user).MaxLength);
			Assert.Equal('\0', ((TextBox)user).PasswordChar);
			Assert.Equal(new Rectangle(8 + 8 * 52, 8 + 17 * 7 - 1, 80, 16), password.Bounds);
			// Only the field under the host cursor gets focus.
			Assert.True(user.Focused);
			Assert.False(password.Focused);
		}

		[Fact]
		public void TheButtonCaptionIsSentAsTheAidName()
		{
			Connect("s10host");
			Field(6, 53).Text = "qsecofr";
			// Signing on first leads to the menu screen, where the following keys are tested.
			form._btnAidKey_24.PerformClick();

			// This button's caption names PF24, which the menu rejects with a message on row 24.
			form._btnAidKey_23.PerformClick();
			Assert.Equal("Function key PF24 not allowed.", Field(24, 2).Text);

			// A renamed caption sends the new name: PF3 leaves the menu for the sign-on screen.
			form._btnAidKey_0.Text = "PF3";
			form._btnAidKey_0.PerformClick();
			Assert.Equal("Sign On", Field(1, 37).Text);
		}

		[Fact]
		public void AnAidThatFailsShowsTheMessageAndLeavesTheSessionDisconnected()
		{
			Connect("s10host");
			// Disconnecting first makes the next AID fail.
			form.cmdDisconnect.PerformClick();

			Form box = Answer(form._btnAidKey_24.PerformClick);

			// The failure appears in a message box, and its text is read through MessageOf.
			Assert.Equal("Not connected to a host", MessageOf(box));
			Assert.False(telnet.IsConnected());
			Assert.True(form.cmdConnect.Enabled);
		}

		/// <summary>
		/// (TNBXSS)3 has no name in the enum; the handler maps it to empty text.
		/// </summary>
		[Theory]
		[InlineData(TNBXSS.ssNoSession, "DISCONNECTED")]
		[InlineData(TNBXSS.ssSscpLu, "SSCP-LU")]
		[InlineData(TNBXSS.ssLuLu, "LU-LU")]
		[InlineData((TNBXSS)3, "")]
		public void EachSessionStateShowsItsText(TNBXSS state, string text)
		{
			// The session stand-in keeps its state in a property of its base class.
			object session = telnet.GetOcx();
			session.GetType().BaseType.GetProperty("SessionState").SetValue(session, state);

			// The private handler is invoked directly with the Telnet control as sender, so no
			// real session event is needed.
			form.GetType().GetMethod("Telnet_OnSessionState", BindingFlags.NonPublic | BindingFlags.Instance)
				.Invoke(form, new object[] { telnet, EventArgs.Empty });

			Assert.Equal(text, status.Panels[0].Text);
		}

		private object Private(string name)
		{
			// GetField returns null for an unknown name, so Private then throws a
			// NullReferenceException.
			return typeof(frmEmulation).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);
		}

		private void Connect(string host)
		{
			// The host names used here are the ones the static constructor put in RENVINIA_HOSTS.
			form.cboHost.Text = host;
			form.cmdConnect.PerformClick();
		}

		/// <summary>
		/// The control made for the host field at row, col (its Tag is the field's index).
		/// </summary>
		private Control Field(int row, int col)
		{
			// Single throws if no control or more than one control matches, so every lookup also
			// checks that each cell has exactly one control.
			return form.FrameDisplay.Controls.Cast<Control>().Single(c =>
			{
				// The control's Tag is used as the index into the session's host fields.
				TNBXField field = telnet.HostFields.get_Items(c.Tag);
				return field.Row == row && field.Col == col;
			});
		}

		/// <summary>
		/// Runs the action and closes the first dialog it opens; returns that dialog (null if none).
		/// </summary>
		private Form Answer(Action action)
		{
			Form dialog = null;
			// A Windows Forms timer ticks through the message loop, and a modal box keeps that
			// loop running, so the tick arrives while action is still blocked showing the box.
			using (var timer = new Timer { Interval = 50 })
			{
				timer.Tick += (s, e) =>
				{
					// Any open form other than the test's own form is taken to be the dialog.
					dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f != form);
					if (dialog != null)
					{
						timer.Stop();
						// Closing the dialog ends its modal loop, so action returns.
						dialog.Close();
					}
				};
				timer.Start();
				// If action opens no modal box, it returns without pumping messages, the timer is
				// disposed, and Answer returns null.
				action();
			}
			return dialog;
		}

		private static string MessageOf(Form box)
		{
			// This returns null when box is null, when the field is absent, or when the field is
			// not a string.
			return box?.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance)?.GetValue(box) as string;
		}
	}
}
