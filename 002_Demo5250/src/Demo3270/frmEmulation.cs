/*
 * A Windows Forms front end for the Telnet ActiveX control. Connect copies the host and the
 * conversion table into the control and calls Connect. The control's events then switch the
 * Connect and Disconnect buttons and write to the status bar. On each screen change the display
 * panel is emptied and each host field is rebuilt as a TextBox or Label, placed on a character
 * grid, with its field index in Tag. An AID button click writes the editable boxes back into their
 * host fields through that Tag, then sends the button's caption as the AID.
 */
#region Usings
using Quadator;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using AxQuadator;
#endregion
namespace Demo3270
{
	public class frmEmulation
		: System.Windows.Forms.Form
	{
		private System.Windows.Forms.Button button1;
		private System.Windows.Forms.StatusBar StbConnStatus;
		private System.Windows.Forms.StatusBarPanel statusBarPanel1;
		private System.Windows.Forms.StatusBarPanel statusBarPanel2;
		private System.Windows.Forms.StatusBarPanel statusBarPanel3;
		/// <summary>
		/// Every host operation and event in this form goes through this control.
		/// </summary>
		private AxQuadator.AxRENVINIA5250X Telnet;
		private System.Windows.Forms.Button button2;
		private System.ComponentModel.IContainer components;
		public frmEmulation()
			: base()
		{
			InitializeComponent();
		}
		#region Windows Form Designer generated code
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager( typeof( frmEmulation ) );
			this.ToolTip1 = new System.Windows.Forms.ToolTip( this.components );
			this.cmdAbout = new System.Windows.Forms.Button();
			this.cmdDisconnect = new System.Windows.Forms.Button();
			this.cmdConnect = new System.Windows.Forms.Button();
			this.cboCodePage = new System.Windows.Forms.ComboBox();
			this.fraCommands = new System.Windows.Forms.GroupBox();
			this.cboHost = new System.Windows.Forms.ComboBox();
			this.lblConvTable = new System.Windows.Forms.Label();
			this.lblHost = new System.Windows.Forms.Label();
			this.fraAidKeys = new System.Windows.Forms.GroupBox();
			this._btnAidKey_29 = new System.Windows.Forms.Button();
			this._btnAidKey_28 = new System.Windows.Forms.Button();
			this._btnAidKey_27 = new System.Windows.Forms.Button();
			this._btnAidKey_26 = new System.Windows.Forms.Button();
			this._btnAidKey_25 = new System.Windows.Forms.Button();
			this._btnAidKey_23 = new System.Windows.Forms.Button();
			this._btnAidKey_22 = new System.Windows.Forms.Button();
			this._btnAidKey_21 = new System.Windows.Forms.Button();
			this._btnAidKey_20 = new System.Windows.Forms.Button();
			this._btnAidKey_19 = new System.Windows.Forms.Button();
			this._btnAidKey_18 = new System.Windows.Forms.Button();
			this._btnAidKey_17 = new System.Windows.Forms.Button();
			this._btnAidKey_16 = new System.Windows.Forms.Button();
			this._btnAidKey_15 = new System.Windows.Forms.Button();
			this._btnAidKey_14 = new System.Windows.Forms.Button();
			this._btnAidKey_13 = new System.Windows.Forms.Button();
			this._btnAidKey_12 = new System.Windows.Forms.Button();
			this._btnAidKey_11 = new System.Windows.Forms.Button();
			this._btnAidKey_10 = new System.Windows.Forms.Button();
			this._btnAidKey_9 = new System.Windows.Forms.Button();
			this._btnAidKey_8 = new System.Windows.Forms.Button();
			this._btnAidKey_7 = new System.Windows.Forms.Button();
			this._btnAidKey_6 = new System.Windows.Forms.Button();
			this._btnAidKey_5 = new System.Windows.Forms.Button();
			this._btnAidKey_4 = new System.Windows.Forms.Button();
			this._btnAidKey_3 = new System.Windows.Forms.Button();
			this._btnAidKey_2 = new System.Windows.Forms.Button();
			this._btnAidKey_1 = new System.Windows.Forms.Button();
			this._btnAidKey_24 = new System.Windows.Forms.Button();
			this._btnAidKey_0 = new System.Windows.Forms.Button();
			this.FrameDisplay = new System.Windows.Forms.Panel();
			this.Telnet = new AxQuadator.AxRENVINIA5250X();
			this._lblCtrl_0 = new System.Windows.Forms.Label();
			this.StbConnStatus = new System.Windows.Forms.StatusBar();
			this.statusBarPanel1 = new System.Windows.Forms.StatusBarPanel();
			this.statusBarPanel2 = new System.Windows.Forms.StatusBarPanel();
			this.statusBarPanel3 = new System.Windows.Forms.StatusBarPanel();
			this.fraCommands.SuspendLayout();
			this.fraAidKeys.SuspendLayout();
			this.FrameDisplay.SuspendLayout();
			this.Telnet.BeginInit();
			((System.ComponentModel.ISupportInitialize)( this.statusBarPanel1 )).BeginInit();
			((System.ComponentModel.ISupportInitialize)( this.statusBarPanel2 )).BeginInit();
			((System.ComponentModel.ISupportInitialize)( this.statusBarPanel3 )).BeginInit();
			this.SuspendLayout();
			// 
			// cmdAbout
			// 
			this.cmdAbout.BackColor = System.Drawing.SystemColors.Control;
			this.cmdAbout.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdAbout.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this.cmdAbout.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdAbout.Location = new System.Drawing.Point( 384, 16 );
			this.cmdAbout.Name = "cmdAbout";
			this.cmdAbout.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.cmdAbout.Size = new System.Drawing.Size( 48, 21 );
			this.cmdAbout.TabIndex = 39;
			this.cmdAbout.Text = "About";
			this.ToolTip1.SetToolTip( this.cmdAbout, "Show about box" );
			this.cmdAbout.Click += new System.EventHandler( this.cmdAbout_Click );
			// 
			// cmdDisconnect
			// 
			this.cmdDisconnect.BackColor = System.Drawing.SystemColors.Control;
			this.cmdDisconnect.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdDisconnect.Enabled = false;
			this.cmdDisconnect.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this.cmdDisconnect.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdDisconnect.Location = new System.Drawing.Point( 312, 16 );
			this.cmdDisconnect.Name = "cmdDisconnect";
			this.cmdDisconnect.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.cmdDisconnect.Size = new System.Drawing.Size( 72, 21 );
			this.cmdDisconnect.TabIndex = 4;
			this.cmdDisconnect.Text = "Disconnect";
			this.ToolTip1.SetToolTip( this.cmdDisconnect, "Disconnect from the host" );
			this.cmdDisconnect.Click += new System.EventHandler( this.cmdDisconnect_Click );
			// 
			// cmdConnect
			// 
			this.cmdConnect.BackColor = System.Drawing.SystemColors.Control;
			this.cmdConnect.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdConnect.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this.cmdConnect.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdConnect.Location = new System.Drawing.Point( 256, 16 );
			this.cmdConnect.Name = "cmdConnect";
			this.cmdConnect.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.cmdConnect.Size = new System.Drawing.Size( 56, 21 );
			this.cmdConnect.TabIndex = 3;
			this.cmdConnect.Text = "Connect";
			this.ToolTip1.SetToolTip( this.cmdConnect, "Connect to a host" );
			this.cmdConnect.Click += new System.EventHandler( this.cmdConnect_Click );
			// 
			// cboCodePage
			// 
			this.cboCodePage.BackColor = System.Drawing.SystemColors.Window;
			this.cboCodePage.Cursor = System.Windows.Forms.Cursors.Default;
			this.cboCodePage.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this.cboCodePage.ForeColor = System.Drawing.SystemColors.WindowText;
			this.cboCodePage.Items.AddRange( new object[] {
			"Australia",
			"Belgium",
			"Canada",
			"CzechRepublic",
			"Denmark",
			"Finland",
			"France",
			"Germany",
			"Greece",
			"Greece2",
			"International",
			"Italy",
			"LatinAmerica",
			"Netherlands",
			"Norway",
			"Poland",
			"Portugal",
			"Spain",
			"Sweden",
			"SwitzerlandFrench",
			"SwitzerlandGerman",
			"UnitedKingdom",
			"UnitedStates"} );
			this.cboCodePage.Location = new System.Drawing.Point( 600, 16 );
			this.cboCodePage.Name = "cboCodePage";
			this.cboCodePage.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.cboCodePage.Size = new System.Drawing.Size( 129, 22 );
			this.cboCodePage.Sorted = true;
			this.cboCodePage.TabIndex = 45;
			this.cboCodePage.Text = "Default";
			// 
			// fraCommands
			// 
			this.fraCommands.Anchor = ( ( System.Windows.Forms.AnchorStyles )( ( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left ) 
			| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.fraCommands.BackColor = System.Drawing.SystemColors.Control;
			this.fraCommands.Controls.Add( this.cmdDisconnect );
			this.fraCommands.Controls.Add( this.cmdConnect );
			this.fraCommands.Controls.Add( this.cboHost );
			this.fraCommands.Controls.Add( this.lblConvTable );
			this.fraCommands.Controls.Add( this.lblHost );
			this.fraCommands.Controls.Add( this.cmdAbout );
			this.fraCommands.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this.fraCommands.ForeColor = System.Drawing.SystemColors.ControlText;
			this.fraCommands.Location = new System.Drawing.Point( 0, 0 );
			this.fraCommands.Name = "fraCommands";
			this.fraCommands.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.fraCommands.Size = new System.Drawing.Size( 792, 49 );
			this.fraCommands.TabIndex = 0;
			this.fraCommands.TabStop = false;
			// 
			// cboHost
			// 
			this.cboHost.BackColor = System.Drawing.SystemColors.Window;
			this.cboHost.Cursor = System.Windows.Forms.Cursors.Default;
			this.cboHost.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple;
			this.cboHost.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this.cboHost.ForeColor = System.Drawing.SystemColors.WindowText;
			this.cboHost.Location = new System.Drawing.Point( 40, 16 );
			this.cboHost.Name = "cboHost";
			this.cboHost.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.cboHost.Size = new System.Drawing.Size( 209, 21 );
			this.cboHost.TabIndex = 2;
			// 
			// lblConvTable
			// 
			this.lblConvTable.BackColor = System.Drawing.SystemColors.Control;
			this.lblConvTable.Cursor = System.Windows.Forms.Cursors.Default;
			this.lblConvTable.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this.lblConvTable.ForeColor = System.Drawing.SystemColors.ControlText;
			this.lblConvTable.Location = new System.Drawing.Point( 512, 24 );
			this.lblConvTable.Name = "lblConvTable";
			this.lblConvTable.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.lblConvTable.Size = new System.Drawing.Size( 89, 17 );
			this.lblConvTable.TabIndex = 5;
			this.lblConvTable.Text = "Conversion table";
			// 
			// lblHost
			// 
			this.lblHost.AutoSize = true;
			this.lblHost.BackColor = System.Drawing.SystemColors.Control;
			this.lblHost.Cursor = System.Windows.Forms.Cursors.Default;
			this.lblHost.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this.lblHost.ForeColor = System.Drawing.SystemColors.ControlText;
			this.lblHost.Location = new System.Drawing.Point( 8, 24 );
			this.lblHost.Name = "lblHost";
			this.lblHost.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.lblHost.Size = new System.Drawing.Size( 27, 16 );
			this.lblHost.TabIndex = 1;
			this.lblHost.Text = "Host";
			// 
			// fraAidKeys
			// 
			this.fraAidKeys.Anchor = ( ( System.Windows.Forms.AnchorStyles )( ( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom ) 
			| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.fraAidKeys.BackColor = System.Drawing.SystemColors.Control;
			this.fraAidKeys.Controls.Add( this._btnAidKey_29 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_28 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_27 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_26 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_25 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_23 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_22 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_21 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_20 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_19 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_18 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_17 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_16 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_15 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_14 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_13 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_12 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_11 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_10 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_9 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_8 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_7 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_6 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_5 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_4 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_3 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_2 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_1 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_24 );
			this.fraAidKeys.Controls.Add( this._btnAidKey_0 );
			this.fraAidKeys.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this.fraAidKeys.ForeColor = System.Drawing.SystemColors.ControlText;
			this.fraAidKeys.Location = new System.Drawing.Point( 680, 41 );
			this.fraAidKeys.Name = "fraAidKeys";
			this.fraAidKeys.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.fraAidKeys.Size = new System.Drawing.Size( 112, 448 );
			this.fraAidKeys.TabIndex = 6;
			this.fraAidKeys.TabStop = false;
			// 
			// _btnAidKey_29
			// 
			this._btnAidKey_29.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_29.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_29.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_29.Location = new System.Drawing.Point( 8, 312 );
			this._btnAidKey_29.Name = "_btnAidKey_29";
			this._btnAidKey_29.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_29.Size = new System.Drawing.Size( 48, 32 );
			this._btnAidKey_29.TabIndex = 31;
			this._btnAidKey_29.Text = "ATTN";
			this._btnAidKey_29.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_28
			// 
			this._btnAidKey_28.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_28.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_28.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_28.Location = new System.Drawing.Point( 56, 344 );
			this._btnAidKey_28.Name = "_btnAidKey_28";
			this._btnAidKey_28.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_28.Size = new System.Drawing.Size( 48, 32 );
			this._btnAidKey_28.TabIndex = 34;
			this._btnAidKey_28.Text = "PA3";
			this._btnAidKey_28.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_27
			// 
			this._btnAidKey_27.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_27.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_27.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_27.Location = new System.Drawing.Point( 8, 344 );
			this._btnAidKey_27.Name = "_btnAidKey_27";
			this._btnAidKey_27.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_27.Size = new System.Drawing.Size( 48, 32 );
			this._btnAidKey_27.TabIndex = 33;
			this._btnAidKey_27.Text = "PA2";
			this._btnAidKey_27.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_26
			// 
			this._btnAidKey_26.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_26.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_26.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_26.Location = new System.Drawing.Point( 56, 312 );
			this._btnAidKey_26.Name = "_btnAidKey_26";
			this._btnAidKey_26.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_26.Size = new System.Drawing.Size( 48, 32 );
			this._btnAidKey_26.TabIndex = 32;
			this._btnAidKey_26.Text = "PA1";
			this._btnAidKey_26.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_25
			// 
			this._btnAidKey_25.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_25.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_25.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_25.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_25.Location = new System.Drawing.Point( 8, 384 );
			this._btnAidKey_25.Name = "_btnAidKey_25";
			this._btnAidKey_25.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_25.Size = new System.Drawing.Size( 96, 24 );
			this._btnAidKey_25.TabIndex = 35;
			this._btnAidKey_25.Text = "Clear";
			this._btnAidKey_25.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_23
			// 
			this._btnAidKey_23.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_23.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_23.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_23.Location = new System.Drawing.Point( 56, 280 );
			this._btnAidKey_23.Name = "_btnAidKey_23";
			this._btnAidKey_23.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_23.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_23.TabIndex = 30;
			this._btnAidKey_23.Text = "PF24";
			this._btnAidKey_23.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_22
			// 
			this._btnAidKey_22.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_22.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_22.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_22.Location = new System.Drawing.Point( 16, 280 );
			this._btnAidKey_22.Name = "_btnAidKey_22";
			this._btnAidKey_22.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_22.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_22.TabIndex = 29;
			this._btnAidKey_22.Text = "PF23";
			this._btnAidKey_22.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_21
			// 
			this._btnAidKey_21.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_21.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_21.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_21.Location = new System.Drawing.Point( 56, 256 );
			this._btnAidKey_21.Name = "_btnAidKey_21";
			this._btnAidKey_21.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_21.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_21.TabIndex = 28;
			this._btnAidKey_21.Text = "PF22";
			this._btnAidKey_21.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_20
			// 
			this._btnAidKey_20.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_20.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_20.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_20.Location = new System.Drawing.Point( 16, 256 );
			this._btnAidKey_20.Name = "_btnAidKey_20";
			this._btnAidKey_20.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_20.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_20.TabIndex = 27;
			this._btnAidKey_20.Text = "PF21";
			this._btnAidKey_20.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_19
			// 
			this._btnAidKey_19.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_19.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_19.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_19.Location = new System.Drawing.Point( 56, 232 );
			this._btnAidKey_19.Name = "_btnAidKey_19";
			this._btnAidKey_19.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_19.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_19.TabIndex = 26;
			this._btnAidKey_19.Text = "PF20";
			this._btnAidKey_19.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_18
			// 
			this._btnAidKey_18.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_18.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_18.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_18.Location = new System.Drawing.Point( 16, 232 );
			this._btnAidKey_18.Name = "_btnAidKey_18";
			this._btnAidKey_18.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_18.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_18.TabIndex = 25;
			this._btnAidKey_18.Text = "PF19";
			this._btnAidKey_18.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_17
			// 
			this._btnAidKey_17.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_17.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_17.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_17.Location = new System.Drawing.Point( 56, 208 );
			this._btnAidKey_17.Name = "_btnAidKey_17";
			this._btnAidKey_17.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_17.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_17.TabIndex = 24;
			this._btnAidKey_17.Text = "PF18";
			this._btnAidKey_17.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_16
			// 
			this._btnAidKey_16.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_16.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_16.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_16.Location = new System.Drawing.Point( 16, 208 );
			this._btnAidKey_16.Name = "_btnAidKey_16";
			this._btnAidKey_16.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_16.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_16.TabIndex = 23;
			this._btnAidKey_16.Text = "PF17";
			this._btnAidKey_16.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_15
			// 
			this._btnAidKey_15.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_15.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_15.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_15.Location = new System.Drawing.Point( 56, 184 );
			this._btnAidKey_15.Name = "_btnAidKey_15";
			this._btnAidKey_15.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_15.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_15.TabIndex = 22;
			this._btnAidKey_15.Text = "PF16";
			this._btnAidKey_15.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_14
			// 
			this._btnAidKey_14.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_14.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_14.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_14.Location = new System.Drawing.Point( 16, 184 );
			this._btnAidKey_14.Name = "_btnAidKey_14";
			this._btnAidKey_14.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_14.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_14.TabIndex = 21;
			this._btnAidKey_14.Text = "PF15";
			this._btnAidKey_14.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_13
			// 
			this._btnAidKey_13.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_13.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_13.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_13.Location = new System.Drawing.Point( 56, 160 );
			this._btnAidKey_13.Name = "_btnAidKey_13";
			this._btnAidKey_13.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_13.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_13.TabIndex = 20;
			this._btnAidKey_13.Text = "PF14";
			this._btnAidKey_13.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_12
			// 
			this._btnAidKey_12.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_12.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_12.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_12.Location = new System.Drawing.Point( 16, 160 );
			this._btnAidKey_12.Name = "_btnAidKey_12";
			this._btnAidKey_12.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_12.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_12.TabIndex = 19;
			this._btnAidKey_12.Text = "PF13";
			this._btnAidKey_12.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_11
			// 
			this._btnAidKey_11.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_11.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_11.Font = new System.Drawing.Font( "Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_11.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_11.Location = new System.Drawing.Point( 56, 136 );
			this._btnAidKey_11.Name = "_btnAidKey_11";
			this._btnAidKey_11.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_11.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_11.TabIndex = 18;
			this._btnAidKey_11.Text = "PF12";
			this._btnAidKey_11.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_10
			// 
			this._btnAidKey_10.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_10.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_10.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_10.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_10.Location = new System.Drawing.Point( 16, 136 );
			this._btnAidKey_10.Name = "_btnAidKey_10";
			this._btnAidKey_10.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_10.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_10.TabIndex = 17;
			this._btnAidKey_10.Text = "PF11";
			this._btnAidKey_10.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_9
			// 
			this._btnAidKey_9.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_9.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_9.Font = new System.Drawing.Font( "Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_9.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_9.Location = new System.Drawing.Point( 56, 112 );
			this._btnAidKey_9.Name = "_btnAidKey_9";
			this._btnAidKey_9.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_9.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_9.TabIndex = 16;
			this._btnAidKey_9.Text = "PF10";
			this._btnAidKey_9.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_8
			// 
			this._btnAidKey_8.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_8.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_8.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_8.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_8.Location = new System.Drawing.Point( 16, 112 );
			this._btnAidKey_8.Name = "_btnAidKey_8";
			this._btnAidKey_8.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_8.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_8.TabIndex = 15;
			this._btnAidKey_8.Text = "PF9";
			this._btnAidKey_8.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_7
			// 
			this._btnAidKey_7.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_7.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_7.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_7.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_7.Location = new System.Drawing.Point( 56, 88 );
			this._btnAidKey_7.Name = "_btnAidKey_7";
			this._btnAidKey_7.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_7.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_7.TabIndex = 14;
			this._btnAidKey_7.Text = "PF8";
			this._btnAidKey_7.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_6
			// 
			this._btnAidKey_6.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_6.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_6.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_6.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_6.Location = new System.Drawing.Point( 16, 88 );
			this._btnAidKey_6.Name = "_btnAidKey_6";
			this._btnAidKey_6.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_6.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_6.TabIndex = 13;
			this._btnAidKey_6.Text = "PF7";
			this._btnAidKey_6.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_5
			// 
			this._btnAidKey_5.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_5.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_5.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_5.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_5.Location = new System.Drawing.Point( 56, 64 );
			this._btnAidKey_5.Name = "_btnAidKey_5";
			this._btnAidKey_5.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_5.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_5.TabIndex = 12;
			this._btnAidKey_5.Text = "PF6";
			this._btnAidKey_5.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_4
			// 
			this._btnAidKey_4.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_4.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_4.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_4.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_4.Location = new System.Drawing.Point( 16, 64 );
			this._btnAidKey_4.Name = "_btnAidKey_4";
			this._btnAidKey_4.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_4.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_4.TabIndex = 11;
			this._btnAidKey_4.Text = "PF5";
			this._btnAidKey_4.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_3
			// 
			this._btnAidKey_3.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_3.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_3.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_3.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_3.Location = new System.Drawing.Point( 56, 40 );
			this._btnAidKey_3.Name = "_btnAidKey_3";
			this._btnAidKey_3.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_3.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_3.TabIndex = 10;
			this._btnAidKey_3.Text = "PF4";
			this._btnAidKey_3.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_2
			// 
			this._btnAidKey_2.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_2.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_2.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_2.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_2.Location = new System.Drawing.Point( 16, 40 );
			this._btnAidKey_2.Name = "_btnAidKey_2";
			this._btnAidKey_2.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_2.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_2.TabIndex = 9;
			this._btnAidKey_2.Text = "PF3";
			this._btnAidKey_2.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_1
			// 
			this._btnAidKey_1.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_1.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_1.Font = new System.Drawing.Font( "Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_1.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_1.Location = new System.Drawing.Point( 56, 16 );
			this._btnAidKey_1.Name = "_btnAidKey_1";
			this._btnAidKey_1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_1.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_1.TabIndex = 8;
			this._btnAidKey_1.Text = "PF2";
			this._btnAidKey_1.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_24
			// 
			this._btnAidKey_24.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_24.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_24.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_24.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_24.Location = new System.Drawing.Point( 8, 408 );
			this._btnAidKey_24.Name = "_btnAidKey_24";
			this._btnAidKey_24.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_24.Size = new System.Drawing.Size( 96, 24 );
			this._btnAidKey_24.TabIndex = 36;
			this._btnAidKey_24.Text = "Enter";
			this._btnAidKey_24.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// _btnAidKey_0
			// 
			this._btnAidKey_0.BackColor = System.Drawing.SystemColors.Control;
			this._btnAidKey_0.Cursor = System.Windows.Forms.Cursors.Default;
			this._btnAidKey_0.Font = new System.Drawing.Font( "Arial", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._btnAidKey_0.ForeColor = System.Drawing.SystemColors.ControlText;
			this._btnAidKey_0.Location = new System.Drawing.Point( 16, 16 );
			this._btnAidKey_0.Name = "_btnAidKey_0";
			this._btnAidKey_0.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._btnAidKey_0.Size = new System.Drawing.Size( 40, 24 );
			this._btnAidKey_0.TabIndex = 7;
			this._btnAidKey_0.Text = "PF1";
			this._btnAidKey_0.Click += new System.EventHandler( this.btnAidKey_Click );
			// 
			// FrameDisplay
			// 
			this.FrameDisplay.Anchor = ( ( System.Windows.Forms.AnchorStyles )( ( ( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom ) 
			| System.Windows.Forms.AnchorStyles.Left ) 
			| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.FrameDisplay.BackColor = System.Drawing.SystemColors.Control;
			this.FrameDisplay.Controls.Add( this.Telnet );
			this.FrameDisplay.Cursor = System.Windows.Forms.Cursors.Default;
			this.FrameDisplay.Font = new System.Drawing.Font( "Courier New", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this.FrameDisplay.ForeColor = System.Drawing.SystemColors.ControlText;
			this.FrameDisplay.Location = new System.Drawing.Point( 0, 48 );
			this.FrameDisplay.Name = "FrameDisplay";
			this.FrameDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.FrameDisplay.Size = new System.Drawing.Size( 711, 448 );
			this.FrameDisplay.TabIndex = 37;
			// 
			// Telnet
			// 
			this.Telnet.ContainingControl = ( System.Windows.Forms.ContainerControl )this;
			this.Telnet.Enabled = true;
			this.Telnet.Location = new System.Drawing.Point( 184, 144 );
			this.Telnet.Name = "Telnet";
			this.Telnet.OcxState = ( ( System.Windows.Forms.AxHost.State )( resources.GetObject( "Telnet.OcxState" ) ) );
			this.Telnet.Size = new System.Drawing.Size( 25, 25 );
			this.Telnet.TabIndex = 0;
			this.Telnet.OnDisconnect += new System.EventHandler(this.Telnet_OnDisconnect);
			this.Telnet.OnSystemUnLock += new System.EventHandler(this.Telnet_OnSystemUnLock);
			this.Telnet.OnConnectionFail += new System.EventHandler(this.Telnet_OnConnectionFail);
			this.Telnet.OnScreenChange += new System.EventHandler(this.Telnet_OnScreenChange);
			this.Telnet.OnSystemLock += new System.EventHandler(this.Telnet_OnSystemLock);
			this.Telnet.OnConnect += new System.EventHandler(this.Telnet_OnConnect);
			this.Telnet.OnSessionState += new System.EventHandler(this.Telnet_OnSessionState);
			// 
			// _lblCtrl_0
			// 
			this._lblCtrl_0.BackColor = System.Drawing.SystemColors.Control;
			this._lblCtrl_0.Cursor = System.Windows.Forms.Cursors.Default;
			this._lblCtrl_0.Font = new System.Drawing.Font( "Arial", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( ( byte )( 0 ) ) );
			this._lblCtrl_0.ForeColor = System.Drawing.SystemColors.ControlText;
			this._lblCtrl_0.Location = new System.Drawing.Point( 0, 0 );
			this._lblCtrl_0.Name = "_lblCtrl_0";
			this._lblCtrl_0.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._lblCtrl_0.Size = new System.Drawing.Size( 89, 25 );
			this._lblCtrl_0.TabIndex = 41;
			this._lblCtrl_0.Text = "lblCtrl";
			this._lblCtrl_0.Visible = false;
			// 
			// StbConnStatus
			// 
			this.StbConnStatus.Location = new System.Drawing.Point( 0, 487 );
			this.StbConnStatus.Name = "StbConnStatus";
			this.StbConnStatus.Panels.AddRange( new System.Windows.Forms.StatusBarPanel[] {
			this.statusBarPanel1,
			this.statusBarPanel2,
			this.statusBarPanel3} );
			this.StbConnStatus.ShowPanels = true;
			this.StbConnStatus.Size = new System.Drawing.Size( 792, 22 );
			this.StbConnStatus.TabIndex = 46;
			this.StbConnStatus.Text = "-";
			// 
			// statusBarPanel1
			// 
			this.statusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring;
			this.statusBarPanel1.Width = 383;
			// 
			// statusBarPanel2
			// 
			this.statusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring;
			this.statusBarPanel2.Width = 383;
			// 
			// statusBarPanel3
			// 
			this.statusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents;
			this.statusBarPanel3.Width = 10;
			// 
			// frmEmulation
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size( 5, 13 );
			this.BackColor = System.Drawing.SystemColors.Control;
			this.ClientSize = new System.Drawing.Size( 792, 509 );
			this.Controls.Add( this.StbConnStatus );
			this.Controls.Add( this.cboCodePage );
			this.Controls.Add( this.fraCommands );
			this.Controls.Add( this.fraAidKeys );
			this.Controls.Add( this.FrameDisplay );
			this.Controls.Add( this._lblCtrl_0 );
			this.Cursor = System.Windows.Forms.Cursors.Default;
			this.Location = new System.Drawing.Point( 4, 23 );
			this.MaximizeBox = false;
			this.Name = "frmEmulation";
			this.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "TN5250 Emulation";
			this.fraCommands.ResumeLayout( false );
			this.fraAidKeys.ResumeLayout( false );
			this.FrameDisplay.ResumeLayout( false );
			this.Telnet.EndInit();
			((System.ComponentModel.ISupportInitialize)( this.statusBarPanel1 )).EndInit();
			((System.ComponentModel.ISupportInitialize)( this.statusBarPanel2 )).EndInit();
			((System.ComponentModel.ISupportInitialize)( this.statusBarPanel3 )).EndInit();
			this.ResumeLayout( false );

		}
		#endregion
#region Windows Form Designer created controls
public System.Windows.Forms.ToolTip ToolTip1;
		public System.Windows.Forms.ComboBox cboCodePage;
		public System.Windows.Forms.Button cmdAbout;
		public System.Windows.Forms.Button cmdDisconnect;
		public System.Windows.Forms.Button cmdConnect;
		public System.Windows.Forms.ComboBox cboHost;
		public System.Windows.Forms.Label lblConvTable;
		public System.Windows.Forms.Label lblHost;
		public System.Windows.Forms.GroupBox fraCommands;
		public System.Windows.Forms.Button _btnAidKey_29;
		public System.Windows.Forms.Button _btnAidKey_28;
		public System.Windows.Forms.Button _btnAidKey_27;
		public System.Windows.Forms.Button _btnAidKey_26;
		public System.Windows.Forms.Button _btnAidKey_25;
		public System.Windows.Forms.Button _btnAidKey_23;
		public System.Windows.Forms.Button _btnAidKey_22;
		public System.Windows.Forms.Button _btnAidKey_21;
		public System.Windows.Forms.Button _btnAidKey_20;
		public System.Windows.Forms.Button _btnAidKey_19;
		public System.Windows.Forms.Button _btnAidKey_18;
		public System.Windows.Forms.Button _btnAidKey_17;
		public System.Windows.Forms.Button _btnAidKey_16;
		public System.Windows.Forms.Button _btnAidKey_15;
		public System.Windows.Forms.Button _btnAidKey_14;
		public System.Windows.Forms.Button _btnAidKey_13;
		public System.Windows.Forms.Button _btnAidKey_12;
		public System.Windows.Forms.Button _btnAidKey_11;
		public System.Windows.Forms.Button _btnAidKey_10;
		public System.Windows.Forms.Button _btnAidKey_9;
		public System.Windows.Forms.Button _btnAidKey_8;
		public System.Windows.Forms.Button _btnAidKey_7;
		public System.Windows.Forms.Button _btnAidKey_6;
		public System.Windows.Forms.Button _btnAidKey_5;
		public System.Windows.Forms.Button _btnAidKey_4;
		public System.Windows.Forms.Button _btnAidKey_3;
		public System.Windows.Forms.Button _btnAidKey_2;
		public System.Windows.Forms.Button _btnAidKey_1;
		public System.Windows.Forms.Button _btnAidKey_24;
		public System.Windows.Forms.Button _btnAidKey_0;
		public System.Windows.Forms.GroupBox fraAidKeys;
		public System.Windows.Forms.Panel FrameDisplay;
		public System.Windows.Forms.Label _lblCtrl_0;
#endregion
		/// <summary>
		/// Running counts of created labels, text boxes and password boxes; they are reset only
		/// when a connection fails.
		/// </summary>
		private int lblIdx;
		private int txtIdx;
		private int pwdIdx;
		#region Upgrade Support
		/// <summary>
		/// ActiveX controls need a single-threaded apartment, so Main must keep this attribute.
		/// </summary>
		[STAThread]
		private static void Main()
		{
			System.Windows.Forms.Application.Run( new frmEmulation() );
		}
		#endregion
		private void btnAidKey_Click( Object eventSender , EventArgs eventArgs )
		{
			int i;
			Control Ctl;
			try
			{
				// get the text defined by the user
				for( i = 0 ; i <= FrameDisplay.Controls.Count - 1 ; i++ )
				{
					Ctl = FrameDisplay.Controls[i]; //ctl is the control of the "i" element in the collection
					// The & evaluates both sides, so the host field lookup runs for every control
					// in the panel, labels included; Tag holds the field index set in
					// Telnet_OnScreenChange.
					if( Ctl is TextBox & Telnet.HostFields.get_Items( Ctl.Tag ).Editable )
					{
						Telnet.HostFields.get_Items( Ctl.Tag ).Data = Ctl.Text;
					}
				}
				// The button caption, such as "PF1", "Enter" or "ATTN", is the AID name sent, so
				// changing a button's Text changes what the host receives.
				Telnet.SendAid( ((Button)eventSender).Text );
			}
			catch( Exception ex )
			{
				// Any failure while copying fields or sending shows the message and drops the
				// connection.
				MessageBox.Show( ex.Message );
				Telnet.Disconnect();
			}
		}
		private void cmdConnect_Click( Object eventSender , EventArgs eventArgs )
		{
			// Connect stays disabled until OnConnectionFail or OnDisconnect enables it again.
			cmdConnect.Enabled = false;
			// Host and ConversionTable must be set before Connect(); the conversion table is
			// "Default" unless a country is picked.
			Telnet.Host = cboHost.Text;
			Telnet.ConversionTable = cboCodePage.Text;
			Telnet.Connect();
		}
		private void cmdDisconnect_Click( Object eventSender , EventArgs eventArgs )
		{
			// Disconnect acts only while the control reports a connection; OnDisconnect then
			// resets the buttons.
			if( Telnet.IsConnected() )
			{
				FreePanel();
				Telnet.Disconnect();
			}
		}
		/// <summary>
		/// Runs before each screen rebuild and on disconnect. The loop walks backwards because
		/// disposing a child removes it from Controls, which shifts the later indices.
		/// </summary>
		public void FreePanel()
		{
			// The field controls are disposed; the Telnet control, which sits in the panel too, stays.
			for( int i = FrameDisplay.Controls.Count - 1 ; i >= 0 ; i-- )
				if( FrameDisplay.Controls[i] != Telnet ) FrameDisplay.Controls[i].Dispose();
			FrameDisplay.Controls.Clear();
		}
		private void cmdAbout_Click( Object eventSender , EventArgs eventArgs )
		{
			Telnet.AboutBox();
		}
		private void Telnet_OnConnect( Object eventSender , EventArgs eventArgs )
		{
			cmdConnect.Enabled = false;
			cmdDisconnect.Enabled = true;
			StbConnStatus.Panels[0].Text = "CONNECTED";
			StbConnStatus.Panels[1].Text = "";
		}
		private void Telnet_OnConnectionFail( Object eventSender , EventArgs eventArgs )
		{
			cmdConnect.Enabled = true;
			cmdDisconnect.Enabled = false;
			StbConnStatus.Panels[0].Text = "CONNECTION FAILED";
			StbConnStatus.Panels[1].Text = "";
			// Resetting the counters here starts the next session's numbering from zero.
			txtIdx = 0;
			lblIdx = 0;
			pwdIdx = 0;
		}
		private void Telnet_OnDisconnect( Object eventSender , EventArgs eventArgs )
		{
			cmdConnect.Enabled = true;
			cmdDisconnect.Enabled = false;
			FreePanel();
			StbConnStatus.Panels[0].Text = "DISCONNECTED";
		}
		private void Telnet_OnScreenChange( Object eventSender , EventArgs eventArgs )
		{
			StbConnStatus.Panels[1].Text = "X()";
			TNBXFields HFields;
			TNBXField HField;
			int i, k;
			Control ctl;
			// Each host character cell maps to 8 pixels wide by 16 pixels high.
			short increase_x = 8;
			short increase_y = 16;
			FreePanel();
			HFields = Telnet.HostFields;
			for( i = 0 ; i <= HFields.Count - 1 ; i++ )
			{
				HField = HFields.get_Items( i );
				////if is a input field of the host
				if( HField.Editable )
				{
					if( HField.Visible )
					{
						txtIdx = txtIdx + 1;
						k = txtIdx;
						ctl = new TextBox();
						((TextBox)ctl).MaxLength = HField.Len;
						((TextBox)ctl).BorderStyle = BorderStyle.None;
						ctl.Parent = FrameDisplay;
						ctl.Text = HField.Data;
						ctl.Visible = true;
						ctl.Enabled = true;
					}
					else
					{
						// An editable field that is not visible becomes a masked box, so typed
						// text shows as '*'.
						pwdIdx = pwdIdx + 1;
						////use field "pwdIdx"
						k = pwdIdx;
						ctl = new TextBox();
						((TextBox)ctl).MaxLength = HField.Len;
						((TextBox)ctl).PasswordChar = '*';
						((TextBox)ctl).BorderStyle = BorderStyle.None;
						ctl.Parent = FrameDisplay;
						ctl.Text = HField.Data;
						ctl.Visible = true;
						ctl.Enabled = true;
					}
					((TextBox)ctl).AutoSize = false;
				}
				//if isn't editable it's a label
				else
				{
					lblIdx = lblIdx + 1;
					////increase the counter of labels
					k = lblIdx;
					ctl = new Label();
					((Label)ctl).AutoSize = false;
					ctl.Parent = FrameDisplay;
					ctl.Text = HField.Data;
					ctl.Visible = true;
				}

				// The field index stored here is the key that btnAidKey_Click uses to write text
				// back to the host.
				ctl.Tag = i;
				ctl.Height = increase_y;
				// Col 1 gives Left 8 and Col 10 gives 8+8*9=80. Top is 8+17*Row-1, so Row 1 gives
				// 24 and Row 2 gives 41. Width for Len 5 is 40.
				ctl.Left = 8 + increase_x * (HField.Col - 1);
				ctl.Top = 8 + ( increase_y + 1 ) * HField.Row - 1;
				ctl.Width = increase_x * HField.Len;
				// A reverse field uses the host color as its background with white text; other
				// fields use it as the text color.
				if( HField.Reverse )
				{
					ctl.BackColor = System.Drawing.ColorTranslator.FromOle( HField.Color );
					ctl.ForeColor = System.Drawing.ColorTranslator.FromOle( 0xFFFFFF );
				}
				else
				{
					ctl.ForeColor = System.Drawing.ColorTranslator.FromOle( HField.Color );
				}
				//if the cursor is in the current position
				if( (HField.Pos <= HFields.CursorPos) & (HField.Pos+HField.Len > HFields.CursorPos) )
				{
					ctl.Focus();
				}
			}
		}
		/// <summary>
		/// Shows the session state in the first status panel; any state not listed clears the
		/// panel.
		/// </summary>
		private void Telnet_OnSessionState( Object eventSender , EventArgs eventArgs )
		{
			string SessionState;
			if( Telnet.SessionState == TNBXSS.ssNoSession )
			{
				SessionState = "DISCONNECTED";
			}
			else if( Telnet.SessionState == TNBXSS.ssSscpLu )
			{
				SessionState = "SSCP-LU";
			}
			else if( Telnet.SessionState == TNBXSS.ssLuLu )
			{
				SessionState = "LU-LU";
			}
			else
			{
				SessionState = "";
			}
			StbConnStatus.Panels[0].Text = SessionState;
		}
		private void Telnet_OnSystemLock( Object eventSender , EventArgs eventArgs )
		{
			// The second panel shows X-WAIT while the host keeps the keyboard locked.
			StbConnStatus.Panels[1].Text = "X-WAIT";
		}
		private void Telnet_OnSystemUnLock( Object eventSender , EventArgs eventArgs )
		{
			// Unlock clears only the second panel; the first keeps its connection or session text.
			StbConnStatus.Panels[1].Text = "";
		}
	}
}
