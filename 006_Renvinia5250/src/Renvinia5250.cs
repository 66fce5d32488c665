/*
 * Runs a window that hosts a set of ActiveX controls around one connection control named Telnet
 * and drives them from a toolbar. Form1_Load gives each consumer its own profiles control and
 * attaches Telnet to the emulator, status bar, macro, trace and file-transfer controls, so that
 * wiring must be done before any toolbar action. ToolBar_ButtonClick picks the action by comparing
 * the clicked button with each field. The Telnet connection events and the macro start and stop
 * events then set which buttons are enabled and pushed, so the toolbar follows the controls' state
 * rather than the clicks.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace Renvinia5250
{	
	public class Renvinia5250 : System.Windows.Forms.Form
	{
	/// <summary>
	/// Used as the first part of the window caption in Form1_Load and miConnection_Click.
	/// </summary>
	public const string Title = "TN Bridge Integration Pack Demo";
	private System.ComponentModel.IContainer components;

	// 
	// Auto-generated Design-Time hosted control declarations. 
	//

	internal System.Windows.Forms.ToolBarButton tbConnect;
	internal System.Windows.Forms.ToolBar ToolBar;
	internal System.Windows.Forms.ContextMenu pmConnections;
	internal System.Windows.Forms.ContextMenu pmMacros;
	internal System.Windows.Forms.ToolBarButton tbRunMacro;
	internal System.Windows.Forms.ToolBarButton tbTrace;
	internal System.Windows.Forms.ToolBarButton tbCopy;
	internal System.Windows.Forms.ToolBarButton tbPaste;
	internal System.Windows.Forms.ToolBarButton tbPrint;
	internal System.Windows.Forms.ToolBarButton tbRecordMacro;
	internal System.Windows.Forms.ToolBarButton tbStopMacro;
	internal System.Windows.Forms.ToolBarButton tbReceive;
	internal System.Windows.Forms.ToolBarButton tbSend;
	internal System.Windows.Forms.ToolBarButton tbConnSettings;
	internal System.Windows.Forms.ImageList ImageList1;
	internal System.Windows.Forms.ToolBarButton tbScreenSettings;
	internal System.Windows.Forms.ToolBarButton tbKbdSettings;
	internal System.Windows.Forms.ToolBarButton ToolBarButton1;
	internal System.Windows.Forms.ToolBarButton ToolBarButton2;
	internal System.Windows.Forms.ToolBarButton ToolBarButton3;
	internal System.Windows.Forms.ToolBarButton ToolBarButton4;
	internal System.Windows.Forms.ToolBarButton ToolBarButton5;
	internal System.Windows.Forms.ToolBarButton ToolBarButton6;
	internal System.Windows.Forms.MenuItem MenuItem1;
	
	private AxQuadator.AxRenviniaXAidHook RenviniaXAidHook1;

	private AxQuadator.AxRenviniaXIndFile RenviniaXIndFile1;

	private AxQuadator.AxRenviniaXMacro RenviniaXMacro1;

	/// <summary>
	/// Three separate profile instances: in Form1_Load, C goes to Telnet, S to the emulator and F
	/// to the file-transfer control.
	/// </summary>
	private AxQuadator.AxRenviniaXProfiles RenviniaXProfilesC;

	private AxQuadator.AxRenviniaXProfiles RenviniaXProfilesS;

	private AxQuadator.AxRenviniaXProfiles RenviniaXProfilesF;

	private AxQuadator.AxRenviniaXSync RenviniaXSync1;

	private AxQuadator.AxRenviniaXTrace RenviniaXTrace1;

	private AxQuadator.AxRenviniaXEmulator RenviniaXEmulator1;

	private AxQuadator.AxRenviniaXStatusBar RenviniaXStatusBar1;

	/// <summary>
	/// The single connection control that every other control is attached to in Form1_Load; its
	/// connect, fail and disconnect events drive the toolbar state.
	/// </summary>
	private AxQuadator.AxRENVINIA5250X Telnet;
		public Renvinia5250()
		{
			InitializeComponent();
		}

        /// <summary>
        /// Windows Forms and hosted ActiveX controls need a single-threaded apartment, so Main must
        /// keep this attribute.
        /// </summary>
        [STAThreadAttribute()]
        static void Main() 
        {
            Application.Run(new Renvinia5250());
        }		
		/// <summary>
		/// The ActiveX state of each control (OcxState) is loaded from resources between BeginInit
		/// and EndInit; each ImageIndex is a position in ImageList1's stored image strip.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
         System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(Renvinia5250));
           this.components = new System.ComponentModel.Container();
         this.ToolBar = new System.Windows.Forms.ToolBar();
         this.tbConnect = new System.Windows.Forms.ToolBarButton();
         this.pmConnections = new System.Windows.Forms.ContextMenu();
         this.ToolBarButton1 = new System.Windows.Forms.ToolBarButton();
         this.tbCopy = new System.Windows.Forms.ToolBarButton();
         this.tbPaste = new System.Windows.Forms.ToolBarButton();
         this.ToolBarButton2 = new System.Windows.Forms.ToolBarButton();
         this.tbPrint = new System.Windows.Forms.ToolBarButton();
         this.ToolBarButton3 = new System.Windows.Forms.ToolBarButton();
         this.tbRecordMacro = new System.Windows.Forms.ToolBarButton();
         this.tbStopMacro = new System.Windows.Forms.ToolBarButton();
         this.tbRunMacro = new System.Windows.Forms.ToolBarButton();
         this.pmMacros = new System.Windows.Forms.ContextMenu();
         this.MenuItem1 = new System.Windows.Forms.MenuItem();
         this.ToolBarButton4 = new System.Windows.Forms.ToolBarButton();
         this.tbReceive = new System.Windows.Forms.ToolBarButton();
         this.tbSend = new System.Windows.Forms.ToolBarButton();
         this.ToolBarButton5 = new System.Windows.Forms.ToolBarButton();
         this.tbConnSettings = new System.Windows.Forms.ToolBarButton();
         this.tbScreenSettings = new System.Windows.Forms.ToolBarButton();
         this.tbKbdSettings = new System.Windows.Forms.ToolBarButton();
         this.ToolBarButton6 = new System.Windows.Forms.ToolBarButton();
         this.tbTrace = new System.Windows.Forms.ToolBarButton();
         this.ImageList1 = new System.Windows.Forms.ImageList(this.components);
         this.RenviniaXAidHook1 = new AxQuadator.AxRenviniaXAidHook();
         this.RenviniaXEmulator1 = new AxQuadator.AxRenviniaXEmulator();
         this.RenviniaXIndFile1 = new AxQuadator.AxRenviniaXIndFile();
         this.RenviniaXMacro1 = new AxQuadator.AxRenviniaXMacro();
         this.RenviniaXProfilesC = new AxQuadator.AxRenviniaXProfiles();
         this.RenviniaXProfilesS = new AxQuadator.AxRenviniaXProfiles();
         this.RenviniaXProfilesF = new AxQuadator.AxRenviniaXProfiles();
         this.RenviniaXStatusBar1 = new AxQuadator.AxRenviniaXStatusBar();
         this.RenviniaXSync1 = new AxQuadator.AxRenviniaXSync();
         this.RenviniaXTrace1 = new AxQuadator.AxRenviniaXTrace();
         this.Telnet = new AxQuadator.AxRENVINIA5250X();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXAidHook1)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXEmulator1)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXIndFile1)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXMacro1)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXProfilesC)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXProfilesS)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXProfilesF)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXStatusBar1)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXSync1)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXTrace1)).BeginInit();
         ((System.ComponentModel.ISupportInitialize)(this.Telnet)).BeginInit();
         this.SuspendLayout();
//-- 
//	Control: ToolBar
//-- 
         this.ToolBar.Buttons.AddRange(new System.Windows.Forms.ToolBarButton[] {this.tbConnect, this.ToolBarButton1, this.tbCopy, this.tbPaste, this.ToolBarButton2, this.tbPrint, this.ToolBarButton3, this.tbRecordMacro, this.tbStopMacro, this.tbRunMacro, this.ToolBarButton4, this.tbReceive, this.tbSend, this.ToolBarButton5, this.tbConnSettings, this.tbScreenSettings, this.tbKbdSettings, this.ToolBarButton6, this.tbTrace});
         this.ToolBar.DropDownArrows = true;
         this.ToolBar.ImageList = this.ImageList1;
         this.ToolBar.Location = new System.Drawing.Point(0, 0);
         this.ToolBar.Name = "ToolBar";
         this.ToolBar.ShowToolTips = true;
         this.ToolBar.Size = new System.Drawing.Size(664, 28);
         this.ToolBar.TabIndex = 8;
         this.ToolBar.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right;
         this.ToolBar.ButtonClick += new System.Windows.Forms.ToolBarButtonClickEventHandler(this.ToolBar_ButtonClick);
//-- 
//	Control: tbConnect
//-- 
         this.tbConnect.DropDownMenu = this.pmConnections;
         this.tbConnect.ImageIndex = 0;
//-- 
//	Control: ToolBarButton1
//-- 
         this.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
//-- 
//	Control: tbCopy
//-- 
         this.tbCopy.ImageIndex = 1;
//-- 
//	Control: tbPaste
//-- 
         this.tbPaste.ImageIndex = 2;
//-- 
//	Control: ToolBarButton2
//-- 
         this.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
//-- 
//	Control: tbPrint
//-- 
         this.tbPrint.ImageIndex = 3;
//-- 
//	Control: ToolBarButton3
//-- 
         this.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
//-- 
//	Control: tbRecordMacro
//-- 
         this.tbRecordMacro.ImageIndex = 4;
//-- 
//	Control: tbStopMacro
//-- 
         this.tbStopMacro.ImageIndex = 5;
//-- 
//	Control: tbRunMacro
//-- 
         this.tbRunMacro.DropDownMenu = this.pmMacros;
         this.tbRunMacro.ImageIndex = 6;
//-- 
//	Control: MenuItem1
//-- 
         this.pmMacros.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {this.MenuItem1});
         this.MenuItem1.Index = 0;
         this.MenuItem1.Text = "sss";
//-- 
//	Control: ToolBarButton4
//-- 
         this.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
//-- 
//	Control: tbReceive
//-- 
         this.tbReceive.ImageIndex = 7;
//-- 
//	Control: tbSend
//-- 
         this.tbSend.ImageIndex = 8;
//-- 
//	Control: ToolBarButton5
//-- 
         this.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
//-- 
//	Control: tbConnSettings
//-- 
         this.tbConnSettings.ImageIndex = 9;
//-- 
//	Control: tbScreenSettings
//-- 
         this.tbScreenSettings.ImageIndex = 10;
//-- 
//	Control: tbKbdSettings
//-- 
         this.tbKbdSettings.ImageIndex = 11;
//-- 
//	Control: ToolBarButton6
//-- 
         this.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
//-- 
//	Control: tbTrace
//-- 
         this.tbTrace.ImageIndex = 12;
//-- 
//	Control: ImageList1
//-- 
         this.ImageList1.ImageSize = new System.Drawing.Size(16, 16);
         this.ImageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("ImageList1.ImageStream")));
         this.ImageList1.TransparentColor = System.Drawing.Color.Transparent;
//-- 
//	Control: RenviniaXAidHook1
//-- 
         this.RenviniaXAidHook1.Enabled = true;
         this.RenviniaXAidHook1.Location = new System.Drawing.Point(136, 136);
         this.RenviniaXAidHook1.Name = "RenviniaXAidHook1";
         this.RenviniaXAidHook1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("RenviniaXAidHook1.OcxState")));
         this.RenviniaXAidHook1.Size = new System.Drawing.Size(25, 25);
         this.RenviniaXAidHook1.TabIndex = 10;
//-- 
//	Control: RenviniaXEmulator1
//-- 
         this.RenviniaXEmulator1.Dock = System.Windows.Forms.DockStyle.Fill;
         this.RenviniaXEmulator1.Enabled = true;
         this.RenviniaXEmulator1.Location = new System.Drawing.Point(0, 28);
         this.RenviniaXEmulator1.Name = "RenviniaXEmulator1";
         this.RenviniaXEmulator1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("RenviniaXEmulator1.OcxState")));
         this.RenviniaXEmulator1.Size = new System.Drawing.Size(664, 356);
         this.RenviniaXEmulator1.TabIndex = 11;
//-- 
//	Control: RenviniaXIndFile1
//-- 
         this.RenviniaXIndFile1.Enabled = true;
         this.RenviniaXIndFile1.Location = new System.Drawing.Point(40, 64);
         this.RenviniaXIndFile1.Name = "RenviniaXIndFile1";
         this.RenviniaXIndFile1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("RenviniaXIndFile1.OcxState")));
         this.RenviniaXIndFile1.Size = new System.Drawing.Size(25, 25);
         this.RenviniaXIndFile1.TabIndex = 12;
//-- 
//	Control: RenviniaXMacro1
//-- 
         this.RenviniaXMacro1.Enabled = true;
         this.RenviniaXMacro1.Location = new System.Drawing.Point(8, 64);
         this.RenviniaXMacro1.Name = "RenviniaXMacro1";
         this.RenviniaXMacro1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("RenviniaXMacro1.OcxState")));
         this.RenviniaXMacro1.Size = new System.Drawing.Size(25, 25);
         this.RenviniaXMacro1.TabIndex = 13;
         this.RenviniaXMacro1.OnStopPlaying += new System.EventHandler(this.RenviniaXMacro1_OnStopPlaying);
         this.RenviniaXMacro1.OnStartRecording += new System.EventHandler(this.RenviniaXMacro1_OnStartRecording);
         this.RenviniaXMacro1.OnStartPlaying += new System.EventHandler(this.RenviniaXMacro1_OnStartPlaying);
         this.RenviniaXMacro1.OnStopRecording += new System.EventHandler(this.RenviniaXMacro1_OnStopRecording);
//-- 
//	Control: RenviniaXProfilesC
//-- 
         this.RenviniaXProfilesC.Enabled = true;
         this.RenviniaXProfilesC.Location = new System.Drawing.Point(8, 96);
         this.RenviniaXProfilesC.Name = "RenviniaXProfilesC";
         this.RenviniaXProfilesC.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("RenviniaXProfilesC.OcxState")));
         this.RenviniaXProfilesC.Size = new System.Drawing.Size(25, 25);
         this.RenviniaXProfilesC.TabIndex = 14;
//-- 
//	Control: RenviniaXProfilesS
//-- 
         this.RenviniaXProfilesS.Enabled = true;
         this.RenviniaXProfilesS.Location = new System.Drawing.Point(40, 96);
         this.RenviniaXProfilesS.Name = "RenviniaXProfilesS";
         this.RenviniaXProfilesS.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("RenviniaXProfilesS.OcxState")));
         this.RenviniaXProfilesS.Size = new System.Drawing.Size(25, 25);
         this.RenviniaXProfilesS.TabIndex = 15;
//-- 
//	Control: RenviniaXProfilesF
//-- 
         this.RenviniaXProfilesF.Enabled = true;
         this.RenviniaXProfilesF.Location = new System.Drawing.Point(40, 128);
         this.RenviniaXProfilesF.Name = "RenviniaXProfilesF";
         this.RenviniaXProfilesF.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("RenviniaXProfilesF.OcxState")));
         this.RenviniaXProfilesF.Size = new System.Drawing.Size(25, 25);
         this.RenviniaXProfilesF.TabIndex = 17;
//-- 
//	Control: RenviniaXStatusBar1
//-- 
         this.RenviniaXStatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom;
         this.RenviniaXStatusBar1.Enabled = true;
         this.RenviniaXStatusBar1.Location = new System.Drawing.Point(0, 361);
         this.RenviniaXStatusBar1.Name = "RenviniaXStatusBar1";
         this.RenviniaXStatusBar1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("RenviniaXStatusBar1.OcxState")));
         this.RenviniaXStatusBar1.Size = new System.Drawing.Size(664, 23);
         this.RenviniaXStatusBar1.TabIndex = 18;
//-- 
//	Control: RenviniaXSync1
//-- 
         this.RenviniaXSync1.Enabled = true;
         this.RenviniaXSync1.Location = new System.Drawing.Point(40, 32);
         this.RenviniaXSync1.Name = "RenviniaXSync1";
         this.RenviniaXSync1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("RenviniaXSync1.OcxState")));
         this.RenviniaXSync1.Size = new System.Drawing.Size(25, 25);
         this.RenviniaXSync1.TabIndex = 19;
//-- 
//	Control: RenviniaXTrace1
//-- 
         this.RenviniaXTrace1.Enabled = true;
         this.RenviniaXTrace1.Location = new System.Drawing.Point(8, 160);
         this.RenviniaXTrace1.Name = "RenviniaXTrace1";
         this.RenviniaXTrace1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("RenviniaXTrace1.OcxState")));
         this.RenviniaXTrace1.Size = new System.Drawing.Size(25, 25);
         this.RenviniaXTrace1.TabIndex = 20;
//-- 
//	Control: Telnet
//-- 
         this.Telnet.Enabled = true;
         this.Telnet.Location = new System.Drawing.Point(8, 32);
         this.Telnet.Name = "Telnet";
         this.Telnet.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("Telnet.OcxState")));
         this.Telnet.Size = new System.Drawing.Size(25, 25);
         this.Telnet.TabIndex = 21;
         this.Telnet.OnDisconnect += new System.EventHandler(this.Telnet_OnDisconnect);
         this.Telnet.OnConnectionFail += new System.EventHandler(this.Telnet_OnConnectionFail);
         this.Telnet.OnConnect += new System.EventHandler(this.Telnet_OnConnect);
//-- 
//	Form: Renvinia5250
//-- 
         this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
         this.ClientSize = new System.Drawing.Size(664, 384);
         this.Controls.Add(this.Telnet);
         this.Controls.Add(this.RenviniaXTrace1);
         this.Controls.Add(this.RenviniaXSync1);
         this.Controls.Add(this.RenviniaXStatusBar1);
         this.Controls.Add(this.RenviniaXProfilesF);
         this.Controls.Add(this.RenviniaXProfilesS);
         this.Controls.Add(this.RenviniaXProfilesC);
         this.Controls.Add(this.RenviniaXMacro1);
         this.Controls.Add(this.RenviniaXIndFile1);
         this.Controls.Add(this.RenviniaXEmulator1);
         this.Controls.Add(this.RenviniaXAidHook1);
         this.Controls.Add(this.ToolBar);
         this.Name = "Renvinia5250";
         this.Load += new System.EventHandler(this.Form1_Load);
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXAidHook1)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXEmulator1)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXIndFile1)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXMacro1)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXProfilesC)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXProfilesS)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXProfilesF)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXStatusBar1)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXSync1)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.RenviniaXTrace1)).EndInit();
         ((System.ComponentModel.ISupportInitialize)(this.Telnet)).EndInit();
         this.ResumeLayout(false);
        }
		/// <summary>
		/// Sets only the buttons that need a live session; tbStopMacro is left alone because the
		/// macro recording events enable and disable it.
		/// </summary>
		private void SetButtonState(bool Value) 
		{
			tbCopy.Enabled = Value;
			tbPaste.Enabled = Value;
			tbRecordMacro.Enabled = Value;
			tbRunMacro.Enabled = Value;
			tbPrint.Enabled = Value;
		}

		private void Form1_Load(System.Object sender, System.EventArgs e) 
		{
			// Attach telnet control to the emulator

			RenviniaXEmulator1.ProfilesControl = RenviniaXProfilesS;
			// Each consumer gets its own profiles instance, so settings edited for one do not
			// change the others.
			this.Telnet.ProfilesControl = RenviniaXProfilesC;
			this.RenviniaXIndFile1.ProfilesControl = this.RenviniaXProfilesF;

			// All of these controls share the same Telnet instance, so a connect or disconnect is
			// seen by all of them.
			RenviniaXEmulator1.TelnetControl = Telnet;
			RenviniaXStatusBar1.TelnetControl = Telnet;

			RenviniaXMacro1.TelnetControl = Telnet;

			RenviniaXTrace1.TelnetControl = this.Telnet;

			this.RenviniaXIndFile1.TelnetControl = Telnet;


			// Attach status bar

			RenviniaXStatusBar1.EmulatorControl = RenviniaXEmulator1;

			// Attach keyboard remapping, enable emulator cut&paste and show emulator trace window

			RenviniaXEmulator1.AidHookControl = RenviniaXAidHook1;
			RenviniaXEmulator1.EnableSelection = true;
			
			this.Text = Renvinia5250.Title + " - Renvinia5250";

			// Show Trace window

			RenviniaXTrace1.Visible = true;
			// Keeps the toggle button in step with the window, so the first click on tbTrace hides
			// it.
			this.tbTrace.Pushed = RenviniaXTrace1.Visible;

			// Session buttons start disabled; only Telnet_OnConnect turns them on.
			SetButtonState(false);

		}

		private string GetMacroFilename()
		{
			// Blocks until the prompt closes and returns its full text box content.
			return InputBox.ShowInputBox();
		}

		private void ToolBar_ButtonClick(object sender, System.Windows.Forms.ToolBarButtonClickEventArgs e) 
		{
			// Buttons are matched by reference, so separators and any unmatched button fall
			// through and do nothing.
			if (e.Button == tbConnect) 
			{
				// Connect toggles. The button stays disabled until the Telnet events enable it
				// again; they also update the pushed state and the other buttons.
				e.Button.Enabled = false;
				if(Telnet.IsConnected())
					Telnet.Disconnect();
				else
					Telnet.Connect();
			}
			else 
				if (e.Button == tbCopy) 
				RenviniaXEmulator1.Copy();
			else 
				if (e.Button == tbPaste) 
				RenviniaXEmulator1.Paste();
			else 
				if (e.Button == tbPrint) 
				RenviniaXEmulator1.PrintScreen();
			else 
				if (e.Button == tbRecordMacro) 
				RenviniaXMacro1.StartRecording();
			else 
				if (e.Button == tbStopMacro) 
				RenviniaXMacro1.StopRecording(GetMacroFilename());
			else 
				if (e.Button == tbRunMacro) 
				RenviniaXMacro1.StartPlaying(GetMacroFilename());
			else 
				if (e.Button == this.tbReceive) 
				this.RenviniaXIndFile1.Receive();
			else 
				if (e.Button == this.tbSend) 
				this.RenviniaXIndFile1.Send();
			else 
				if (e.Button == tbConnSettings) 
			{			
					Telnet.ShowEditor(0);
			}
			else 
				if (e.Button == tbScreenSettings) 
				RenviniaXEmulator1.ShowEditor();
			else 
				if (e.Button == tbKbdSettings) 
				RenviniaXAidHook1.ShowEditor();
			else 
				if (e.Button == tbTrace) 
			{
				// Flips the trace window and mirrors the new state into the button, so the two
				// cannot drift apart.
				RenviniaXTrace1.Visible = !RenviniaXTrace1.Visible;
				e.Button.Pushed = RenviniaXTrace1.Visible;
			}
		}

		/// <summary>
		/// Re-enables tbConnect, which ToolBar_ButtonClick disabled, and marks it pushed to show
		/// the connected state.
		/// </summary>
		private void Telnet_OnConnect(object sender, System.EventArgs e) 
		{
			tbConnect.Enabled = true;
			tbConnect.Pushed = true;
			SetButtonState(true);
		}

		/// <summary>
		/// Resets the toolbar as on disconnect, then shows Telnet.LastErrMsg in a modal message box
		/// owned by this form.
		/// </summary>
		private void Telnet_OnConnectionFail(object sender, System.EventArgs e) 
		{
			tbConnect.Enabled = true;
			tbConnect.Pushed = false;
			SetButtonState(false);
			MessageBox.Show(this,"Connection failed: " + Telnet.LastErrMsg, "Error",MessageBoxButtons.OK,MessageBoxIcon.Exclamation);
		}

		private void Telnet_OnDisconnect(object sender, System.EventArgs e) 
		{
			tbConnect.Enabled = true;
			tbConnect.Pushed = false;
			SetButtonState(false);
		}


		private void RenviniaXMacro1_OnStartPlaying(object sender, System.EventArgs e) 
		{
			tbRunMacro.Enabled = false;
			tbRunMacro.Pushed = true;
		}


		/// <summary>
		/// While recording, Record is locked and Stop is the only macro button that leads to
		/// OnStopRecording.
		/// </summary>
		private void RenviniaXMacro1_OnStartRecording(object sender, System.EventArgs e) 
		{
			tbRecordMacro.Enabled = false;
			tbRecordMacro.Pushed = true;
			tbStopMacro.Enabled = true;
		}


		private void RenviniaXMacro1_OnStopPlaying(object sender, System.EventArgs e) 
		{
			tbRunMacro.Enabled = true;
			tbRunMacro.Pushed = false;
		}

		/// <summary>
		/// Reverses OnStartRecording, so the next recording can begin and Stop is disabled again.
		/// </summary>
		private void RenviniaXMacro1_OnStopRecording(object sender, System.EventArgs e) 
		{
			tbRecordMacro.Enabled = true;
			tbRecordMacro.Pushed = false;
			tbStopMacro.Enabled = false;
		}

		/// <summary>
		/// Takes the connection name from the clicked menu item's text, shows it in the caption,
		/// then connects under that name.
		/// </summary>
		private void miConnection_Click(object sender, System.EventArgs e) 
		{
			MenuItem mi = (MenuItem)sender;
			Telnet.ConnectionName = mi.Text;
			this.Text = Renvinia5250.Title + " - " + Telnet.ConnectionName;
			Telnet.Connect();
		}


    }
}
