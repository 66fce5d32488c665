/*
 * Each test reaches the form's private fields and handlers by reflection and drives them without
 * real input. The static constructor starts the host once and publishes the host names through an
 * environment variable. Each instance gives the form a fresh config root, then pulls out the
 * session, emulator and status bar controls. Press, Key and Type call the private handlers on the
 * test thread. Answering lets a timer close the modal dialog that an action opens, and Dispose
 * disconnects before deleting the folder.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Windows.Forms;
using AxQuadator;
using ControlStubs;
using Xunit;

namespace Renvinia5250Tests
{
	/// <summary>
	/// The Renvinia5250 window, its toolbar pressed through its own handler, against the host
	/// stand-in's sign-on application started in this process. Each test has a config folder of
	/// its own, where the profiles, the key map and the print spool go.
	/// </summary>
	public class FormTests : IDisposable
	{
		/// <summary>
		/// The "N" format gives 32 hex digits with no hyphens, so each test instance gets a folder
		/// name of its own under the temp path.
		/// </summary>
		private readonly string config = Path.Combine(Path.GetTempPath(), "renvinia5250-" + Guid.NewGuid().ToString("N"));
		private readonly Renvinia5250.Renvinia5250 form;
		private readonly AxRENVINIA5250X telnet;
		private readonly Emulator emulator;
		private readonly ControlStubs.StatusBar status;

		static FormTests()
		{
			// The static constructor runs once, before the first instance. Port 0 lets the OS pick
			// a free port, which is read back from LocalEndpoint.
			int port = ((IPEndPoint)HostStub.Program.Start("signon", 0).LocalEndpoint).Port;
			// A listener is started and stopped only to learn a loopback port that then has
			// nothing listening, so connections to nohost are refused.
			var nobody = new TcpListener(IPAddress.Loopback, 0);
			nobody.Start();
			int refused = ((IPEndPoint)nobody.LocalEndpoint).Port;
			nobody.Stop();
			// Pairs each host name the tests assign to Host with a loopback address and one of the
			// ports found above, separated by semicolons.
			Environment.SetEnvironmentVariable("RENVINIA_HOSTS", $"s10host=127.0.0.1:{port};nohost=127.0.0.1:{refused}");
		}

		public FormTests()
		{
			Directory.CreateDirectory(config);
			// Set before the form is built so its profiles, key map and spool land under this
			// folder. The print test reads Renvinia/Spool beneath it.
			Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", config);
			form = new Renvinia5250.Renvinia5250();
			// Fields are found by name at run time. Renaming one in the form breaks these lookups
			// only when the test runs.
			telnet = Private<AxRENVINIA5250X>("Telnet");
			// GetOcx yields the control object behind the wrapper. The casts to the ControlStubs
			// types give access to ScreenText and Panels.
			emulator = (Emulator)Private<AxRenviniaXEmulator>("RenviniaXEmulator1").GetOcx();
			status = (ControlStubs.StatusBar)Private<AxRenviniaXStatusBar>("RenviniaXStatusBar1").GetOcx();
			form.Show();
			// Lets pending window messages run so the shown form is fully set up before a test
			// starts.
			Application.DoEvents();
		}

		public void Dispose()
		{
			// Disconnects before the form is disposed, and deletes the folder, recursively, last.
			telnet.Disconnect();
			form.Dispose();
			Directory.Delete(config, true);
		}

		/// <summary>
		/// Built anew on each read, so it always holds the current button objects.
		/// </summary>
		private ToolBarButton[] SessionButtons => new[] { Button("tbCopy"), Button("tbPaste"), Button("tbRecordMacro"), Button("tbRunMacro"), Button("tbPrint") };

		[Fact]
		public void ConnectionSettingsSaveANamedConnectionThatConnectUses()
		{
			// The three values go into the settings dialog's text boxes in order: connection name,
			// host, port.
			Answering(d => Fill(d, "Test system", "s10host", "23"), () => Press("tbConnSettings"));

			Assert.Contains("Test system", Private<AxRenviniaXProfiles>("RenviniaXProfilesC").Items("").Cast<object>());
			Press("tbConnect");
			Assert.True(telnet.IsConnected());
			Assert.Equal("Connected to s10host:23 (ssLuLu)", status.Panels()[0]);
		}

		[Fact]
		public void TheConnectButtonConnectsAndDisconnects()
		{
			telnet.Host = "s10host";

			Press("tbConnect");
			Assert.True(Button("tbConnect").Pushed);
			Assert.All(SessionButtons, b => Assert.True(b.Enabled));
			Assert.Contains("Sign On", emulator.ScreenText());

			Press("tbConnect");
			Assert.False(telnet.IsConnected());
			Assert.False(Button("tbConnect").Pushed);
			Assert.All(SessionButtons, b => Assert.False(b.Enabled));
			Assert.Equal("", emulator.ScreenText());

			// While the connection is pending the button is disabled: a host of the test's own
			// notes its state before it sends the first screen.
			var slow = new TcpListener(IPAddress.Loopback, 0);
			slow.Start();
			// Stays null until the thread records it, so the later Assert.False fails if no
			// connection ever reached the listener.
			bool? enabledWhilePending = null;
			new System.Threading.Thread(() =>
			{
				using (TcpClient client = slow.AcceptTcpClient())
				{
					// Stops accepting after the first client. The accepted connection stays open.
					slow.Stop();
					enabledWhilePending = Button("tbConnect").Enabled;
					new StreamWriter(client.GetStream()) { AutoFlush = true }.Write("SCREEN 24 80 1 1\nEND\n");
					// Blocks until the form closes its side, keeping the session alive for the
					// rest of the test.
					new StreamReader(client.GetStream()).ReadToEnd();
				}
			}) { IsBackground = true }.Start();
			telnet.Host = "127.0.0.1";
			telnet.Port = ((IPEndPoint)slow.LocalEndpoint).Port;
			Press("tbConnect");
			Assert.False(enabledWhilePending);
			Assert.True(Button("tbConnect").Enabled);
		}

		[Fact]
		public void AnUnreachableHostShowsConnectionFailedAndResetsTheButtons()
		{
			telnet.Host = "nohost";
			// Preset to the connected look, so the assertions show that the failure resets them.
			Button("tbConnect").Pushed = true;
			Button("tbCopy").Enabled = true;
			string message = null;

			// Reads the message text from a private field of the dialog that opens, which is a
			// message box.
			Answering(d => message = (string)d.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(d), () => Press("tbConnect"));

			Assert.Equal("Connection failed: " + telnet.LastErrMsg, message);
			Assert.NotEqual("", telnet.LastErrMsg);
			Assert.False(Button("tbConnect").Pushed);
			Assert.True(Button("tbConnect").Enabled);
			Assert.All(SessionButtons, b => Assert.False(b.Enabled));
		}

		[Fact]
		public void TypingAndAidKeysGoToTheHostAndTheStatusBarFollows()
		{
			Connect();
			string lockShown = null;
			// Records lock panel 1 at the moment of the lock. The final panel check then shows it
			// cleared.
			telnet.OnSystemLock += (s, e) => lockShown = status.Panels()[1];

			Type("alice");
			Key(Keys.Tab);
			Type("secret");
			Key(Keys.Enter);
			Assert.Contains("Welcome, ALICE", emulator.ScreenText());
			Assert.Equal("X SYSTEM", lockShown);
			Assert.Equal(new[] { "Connected to s10host:23 (ssLuLu)", "", "Row 21  Col 07" }, status.Panels());

			// F5 reaches the host as PF5, which the sign-on menu rejects.
			Key(Keys.F5);
			Assert.Contains("Function key PF5 not allowed.", emulator.ScreenText());
		}

		[Fact]
		public void CopyPasteAndPrintTheScreen()
		{
			Connect();

			Press("tbCopy");
			Assert.Contains("Sign On", Clipboard.GetText());

			Clipboard.SetText("dave");
			Press("tbPaste");
			Key(Keys.Enter);
			Assert.Contains("Welcome, DAVE", emulator.ScreenText());

			Press("tbPrint");
			Assert.Contains("Welcome, DAVE", File.ReadAllText(Directory.GetFiles(Path.Combine(config, "Renvinia", "Spool")).Single()));

			// A selection over MENU (row 1, columns 2 to 5) is what Copy takes then.
			var cell = new Size(TextRenderer.MeasureText("MMMMMMMMMM", emulator.Font, Size.Empty, TextFormatFlags.NoPadding).Width / 10, emulator.Font.Height);
			Call(emulator, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, cell.Width * 3 / 2, cell.Height / 2, 0));
			Call(emulator, "OnMouseMove", new MouseEventArgs(MouseButtons.Left, 0, cell.Width * 9 / 2, cell.Height / 2, 0));
			Press("tbCopy");
			Assert.Equal("MENU", Clipboard.GetText());
		}

		[Fact]
		public void ARecordedMacroIsSavedByNameAndReplaysAgainstTheHost()
		{
			Connect();

			Press("tbRecordMacro");
			Assert.False(Button("tbRecordMacro").Enabled);
			Assert.True(Button("tbStopMacro").Enabled);
			Type("erin");
			Key(Keys.Enter);
			// Stopping the recording asks for a name. Name appends it to the prompt text.
			Answering(d => Name(d, "login"), () => Press("tbStopMacro"));
			Assert.True(Button("tbRecordMacro").Enabled);
			Assert.False(Button("tbStopMacro").Enabled);

			Key(Keys.F3);
			Assert.Contains("Sign On", emulator.ScreenText());
			bool runEnabled = true;
			// Samples the Run button while the replay sends its aid key, proving the button is
			// disabled during playback.
			telnet.OnSendAid += (s, e) => runEnabled = Button("tbRunMacro").Enabled;
			Answering(d => Name(d, "login"), () => Press("tbRunMacro"));
			Assert.False(runEnabled);
			Assert.True(Button("tbRunMacro").Enabled);
			Assert.Contains("Welcome, ERIN", emulator.ScreenText());
		}

		[Fact]
		public void SendPutsAPcFileOnTheHostAndReceiveBringsItBack()
		{
			Connect();
			var file = Private<AxRenviniaXIndFile>("RenviniaXIndFile1");
			var seen = new List<string>();
			file.OnRunning += (s, e) => seen.Add("Running");
			file.OnUpdateLength += (s, e) => seen.Add("UpdateLength");
			file.OnComplete += (s, e) => seen.Add("Complete");
			file.OnAborting += (s, e) => seen.Add("Aborting");
			string pc = Path.Combine(config, "payroll.txt"), back = Path.Combine(config, "back.txt");
			File.WriteAllText(pc, "payroll 2026");

			// Fill passes the PC path first and the host file name second.
			Answering(d => Fill(d, pc, "PAYROLL.TXT"), () => Press("tbSend"));
			Answering(d => Fill(d, back, "PAYROLL.TXT"), () => Press("tbReceive"));
			Assert.Equal("payroll 2026", File.ReadAllText(back));

			Answering(d => Fill(d, back, "MISSING.TXT"), () => Press("tbReceive"));
			// Two transfers complete. The third, for a missing host file, goes Running then
			// Aborting with no UpdateLength.
			Assert.Equal(new[] { "Running", "UpdateLength", "Complete", "Running", "UpdateLength", "Complete", "Running", "Aborting" }, seen);
		}

		[Fact]
		public void ScreenSettingsChangeTheFontAndKeyboardSettingsTheKeyMap()
		{
			Answering(d => Fill(d, emulator.Font.Name, "12"), () => Press("tbScreenSettings"));
			// Compared to one decimal place.
			Assert.Equal(12, emulator.Font.SizeInPoints, 1);

			// Key map lines take the form key=aid. After this, F2 sends PF3, which goes back to
			// sign on.
			Answering(d => Fill(d, "Enter=ENTER\nF2=PF3"), () => Press("tbKbdSettings"));
			Connect();
			Type("frank");
			Key(Keys.Enter);
			Assert.Contains("Welcome, FRANK", emulator.ScreenText());
			Key(Keys.F2);
			Assert.Contains("Sign On", emulator.ScreenText());
		}

		[Fact]
		public void TheTraceWindowShowsAtStartAndTheButtonHidesAndShowsIt()
		{
			Form window = ((RenviniaXTrace)Private<AxRenviniaXTrace>("RenviniaXTrace1").GetOcx()).Window;
			Assert.True(window.Visible);
			Assert.True(Button("tbTrace").Pushed);

			Press("tbTrace");
			Assert.False(window.Visible);
			Assert.False(Button("tbTrace").Pushed);

			Press("tbTrace");
			Assert.True(window.Visible);
			Assert.True(Button("tbTrace").Pushed);
		}

		[Fact]
		public void SetButtonStateSwitchesTheSessionButtonsAndLeavesStopToTheMacroEvents()
		{
			Button("tbStopMacro").Enabled = false;
			// SetButtonState is private, so it is called by reflection with the enabled flag.
			Call(form, "SetButtonState", true);
			Assert.All(SessionButtons, b => Assert.True(b.Enabled));
			// tbStopMacro keeps whatever state it had in both calls.
			Assert.False(Button("tbStopMacro").Enabled);

			Button("tbStopMacro").Enabled = true;
			Call(form, "SetButtonState", false);
			Assert.All(SessionButtons, b => Assert.False(b.Enabled));
			Assert.True(Button("tbStopMacro").Enabled);
		}

		[Fact]
		public void TheMacroEventsSwitchRecordStopAndRun()
		{
			// The macro handlers are called directly with a null sender, with no macro running.
			Call(form, "RenviniaXMacro1_OnStartRecording", null, EventArgs.Empty);
			Assert.False(Button("tbRecordMacro").Enabled);
			Assert.True(Button("tbRecordMacro").Pushed);
			Assert.True(Button("tbStopMacro").Enabled);

			Call(form, "RenviniaXMacro1_OnStopRecording", null, EventArgs.Empty);
			Assert.True(Button("tbRecordMacro").Enabled);
			Assert.False(Button("tbRecordMacro").Pushed);
			Assert.False(Button("tbStopMacro").Enabled);

			Call(form, "RenviniaXMacro1_OnStartPlaying", null, EventArgs.Empty);
			Assert.False(Button("tbRunMacro").Enabled);
			Assert.True(Button("tbRunMacro").Pushed);

			Call(form, "RenviniaXMacro1_OnStopPlaying", null, EventArgs.Empty);
			Assert.True(Button("tbRunMacro").Enabled);
			Assert.False(Button("tbRunMacro").Pushed);
		}

		[Fact]
		public void TheConnectButtonGoesByIsConnectedNotByItsPushedState()
		{
			telnet.Host = "s10host";
			// Pushed is set to the opposite of the real state. The press still connects, then
			// disconnects.
			Button("tbConnect").Pushed = true;
			Press("tbConnect");
			Assert.True(telnet.IsConnected());

			Button("tbConnect").Pushed = false;
			Press("tbConnect");
			Assert.False(telnet.IsConnected());
		}

		[Fact]
		public void AConnectionMenuItemNamesTheTitleAndConnectsThroughItsSavedConnection()
		{
			Answering(d => Fill(d, "Payroll", "s10host", "23"), () => Press("tbConnSettings"));
			// Cleared so the Host checked afterwards can only come from the saved connection.
			telnet.Host = "";
			telnet.ConnectionName = "";

			// The menu item's text is the connection name it selects.
			Call(form, "miConnection_Click", new MenuItem("Payroll"), EventArgs.Empty);

			Assert.Equal(Renvinia5250.Renvinia5250.Title + " - Payroll", form.Text);
			Assert.True(telnet.IsConnected());
			Assert.Equal("s10host", telnet.Host);
		}

		private void Connect()
		{
			telnet.Host = "s10host";
			Press("tbConnect");
			Assert.True(telnet.IsConnected());
		}

		/// <summary>
		/// GetField returns null for an unknown name, so a typo ends in NullReferenceException.
		/// </summary>
		private T Private<T>(string name) => (T)typeof(Renvinia5250.Renvinia5250).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);

		private ToolBarButton Button(string name) => Private<ToolBarButton>(name);

		/// <summary>
		/// The form's ToolBar is passed as the sender, along with click args for the chosen button.
		/// </summary>
		private void Press(string button) => Call(form, "ToolBar_ButtonClick", Private<ToolBar>("ToolBar"), new ToolBarButtonClickEventArgs(Button(button)));

		/// <summary>
		/// Calls the emulator's handler directly, so no keyboard focus is needed.
		/// </summary>
		private void Key(Keys key) => Call(emulator, "OnKeyDown", new KeyEventArgs(key));

		private void Type(string text)
		{
			foreach (char c in text)
				Call(emulator, "OnKeyPress", new KeyPressEventArgs(c));
		}

		private static void Call(object target, string method, params object[] args)
		{
			try
			{
				target.GetType().GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(target, args);
			}
			catch (TargetInvocationException ex)
			{
				// Unwraps the reflection wrapper so that failed asserts and handler exceptions
				// surface as their own type.
				throw ex.InnerException;
			}
		}

		/// <summary>
		/// Runs the action while a timer answers the modal dialog it opens; fails when none opens.
		/// </summary>
		private static void Answering(Action<Form> answer, Action action)
		{
			bool answered = false;
			// A Windows Forms timer ticks through the message loop, so it fires while the action
			// sits in a modal dialog's loop.
			using (var timer = new Timer { Interval = 50 })
			{
				timer.Tick += (s, e) =>
				{
					Form dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Modal && f.Visible);
					if (dialog == null)
						return;
					// Stopped first so that a later dialog is not answered as well.
					timer.Stop();
					answer(dialog);
					answered = true;
					// Setting DialogResult on a modal form closes it, and ShowDialog returns OK.
					dialog.DialogResult = DialogResult.OK;
				};
				timer.Start();
				action();
			}
			Assert.True(answered, "no dialog opened");
		}

		/// <summary>
		/// Fills an editor's boxes in order.
		/// </summary>
		private static void Fill(Form dialog, params string[] values)
		{
			// Boxes are taken in Controls order. More values than boxes throws, and fewer values
			// leave the remaining boxes untouched.
			TextBox[] boxes = dialog.Controls.OfType<TextBox>().ToArray();
			for (int i = 0; i < values.Length; i++)
				boxes[i].Text = values[i];
		}

		/// <summary>
		/// Types the name after the InputBox's prompt, which stays in the box.
		/// </summary>
		private static void Name(Form dialog, string name) => dialog.Controls.OfType<TextBox>().Single().Text += name;
	}
}
