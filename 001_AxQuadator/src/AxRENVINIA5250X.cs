/*
 * Hosts a COM ActiveX control, identified by a fixed class identifier, inside a Windows Forms
 * AxHost so that forms and the designer can place it and call it through typed .NET members.
 * AttachInterfaces casts the running control to Quadator.ITNB5250X and stores it in ocx.
 * CreateSink, which uses that field, registers an event multicaster on the control's
 * Quadator.ITNBXEvents connection point, and DetachSink releases that registration. Every public
 * property and method first checks ocx and throws AxHost.InvalidActiveXStateException while it is
 * null. Otherwise it forwards the call to the control, either unchanged or with fixed default
 * arguments. The internal Raise methods fire the ten public events.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;
namespace AxQuadator
{
	/// <summary>
	/// The Clsid attribute holds the same class identifier that the constructor passes to AxHost,
	/// so the two must be changed together. DesignTimeVisible(true) lets the component appear on a
	/// designer surface. DefaultEvent makes OnConnect the event a designer wires up when the
	/// control is double-clicked.
	/// </summary>
	[AxHost.Clsid("{08e09611-5c08-4813-86d4-7a8b1c5a5f67}"), DesignTimeVisible(true), DefaultEvent("OnConnect")]
	public class AxRENVINIA5250X : AxHost
	{
		/// <summary>
		/// Typed interface of the running ActiveX instance, assigned only in AttachInterfaces.
		/// While it is null, every public member throws InvalidActiveXStateException instead of
		/// calling through, and the exception names the member and the kind of access.
		/// </summary>
		private Quadator.ITNB5250X ocx;
		/// <summary>
		/// Sink object built in CreateSink with this wrapper passed to its constructor; it is the
		/// object the connection-point cookie registers for the control's event interface. It stays
		/// null until CreateSink runs.
		/// </summary>
		private AxRENVINIA5250XEventMulticaster eventMulticaster = null;
		/// <summary>
		/// Subscription handle created in CreateSink; DetachSink calls Disconnect on it to end
		/// event delivery. It stays null if CreateSink never ran or if building the subscription
		/// threw.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;
		
		/// <summary>
		/// Each of the ten events is a plain EventHandler, so handlers receive only a sender and an
		/// EventArgs. Each event is raised solely through its matching internal Raise method near
		/// the end of the class.
		/// </summary>
		public event System.EventHandler OnMessageWaitingOff;
		public event System.EventHandler OnMessageWaitingOn;
		public event System.EventHandler OnSendAid;
		public event System.EventHandler OnSystemUnLock;
		public event System.EventHandler OnSystemLock;
		public event System.EventHandler OnScreenChange;
		public event System.EventHandler OnSessionState;
		public event System.EventHandler OnDisconnect;
		public event System.EventHandler OnConnectionFail;
		public event System.EventHandler OnConnect;
		
		/// <summary>
		/// Passes the class identifier to AxHost in string form; AxHost uses it to create the
		/// ActiveX instance. The value must match the Clsid attribute on the class.
		/// </summary>
		public AxRENVINIA5250X():base("08e09611-5c08-4813-86d4-7a8b1c5a5f67")
		{
			// Registers AboutBox as the about-box delegate, so the designer's About command runs
			// the wrapper's AboutBox. That method forwards to the control and throws if the
			// control is not yet attached.
			SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}

        /// <summary>
        ///    Returns the whole screen text
        /// </summary>
		public virtual System.String GetScreenText()
		{
			// Whole-screen shorthand that passes 0 for both positions and true for both flags into
			// the same control call the four-argument overload makes. The two overloads differ
			// only in those fixed arguments.
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetScreenText", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.GetScreenText(0, 0, true, true);
		}
        /// <summary>
        ///    Returns the screen text between two positions
        /// </summary>
		public virtual System.String GetScreenText(int startPos, int endPos, bool attr, bool eab)
			{
			// Performs no range check of its own: startPos, endPos and both flags go to the
			// control exactly as given.
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetScreenText", AxHost.ActiveXInvokeKind.MethodInvoke);
			return ocx.GetScreenText(startPos, endPos, attr, eab);
		}
        /// <summary>
        ///    Returns the text of a screen row
        /// </summary>
		public virtual System.String GetScreenRowEx(int index)
		{
			// Row shorthand that fixes both flags to true, the same defaults GetScreenText() uses.
			// Callers who need other flag values use the three-argument overload.
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetScreenRowEx", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.GetScreenRowEx(index, true, true);
		}
        /// <summary>
        ///    Returns the text of a screen row
        /// </summary>
		public virtual System.String GetScreenRowEx(int index, bool attr, bool eab)
		{
			// Forwards index and both flags unchanged; index is not compared with Rows here.
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetScreenRowEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			return ocx.GetScreenRowEx(index, attr, eab);
		}
        /// <summary>
        ///    Returns the Host value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(10)]
		public virtual System.String Host
		{
			// Like every property in this class, Host checks ocx, reports its own name with
			// PropertyGet or PropertySet, then reads or writes the control member of the same
			// name. DispId(10) is its COM dispatch identifier.
			// DesignerSerializationVisibility.Hidden keeps the designer from writing the value
			// into generated code, so it has to be set at run time.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Host", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Host;
			}
            // The wrapper keeps no copy of any value. A set before the control is attached throws
            // rather than being remembered, and each get reads the control's current value.
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Host", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Host = value;
            }
		}
        /// <summary>
        ///    Returns the HostFields value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(false), DispId(8)]
		public virtual Quadator.TNBXFields HostFields
		{
			// Read-only and hidden from the property grid by Browsable(false). It returns the
			// Quadator.TNBXFields object exactly as the control hands it back.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("HostFields", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.HostFields;
			}
		}
        /// <summary>
        ///    Returns the EditFields value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(false), DispId(9)]
		public virtual Quadator.TNBXFields EditFields
		{
			// Same shape as HostFields, but it reads the control's EditFields member under DispId
			// 9. Both properties return the TNBXFields type.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("EditFields", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.EditFields;
			}
		}
        /// <summary>
        ///    Returns the Cols value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(5)]
		public virtual int Cols
		{
			// Read-only; with no setter, the column count can only be read from the attached
			// control.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Cols", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Cols;
			}
		}
        /// <summary>
        ///    Returns the Rows value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(6)]
		public virtual int Rows
		{
			// Read-only like Cols. GetScreenRowEx and get_ScreenRow take a row index but never
			// compare it with this value.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Rows", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Rows;
			}
		}
        /// <summary>
        ///    Returns the ConnectionName value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(11)]
		public virtual System.String ConnectionName
		{
			// String read straight from the control. The setter below follows the same pattern as
			// Host and throws the same way before attachment.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ConnectionName", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ConnectionName;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ConnectionName", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ConnectionName = value;
            }
		}
        /// <summary>
        ///    Returns the AidKey value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(12)]
		public virtual Quadator.TNBXAID AidKey
		{
			// Typed as Quadator.TNBXAID for both reading and writing. SendAid further down takes a
			// string instead, and this wrapper does not link the two.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("AidKey", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.AidKey;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("AidKey", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.AidKey = value;
            }
		}
        /// <summary>
        ///    Returns the ScreenId value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(14)]
		public virtual int ScreenId
		{
			// Read-only integer fetched from the control on each access; nothing is cached between
			// screens.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ScreenId", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ScreenId;
			}
		}
        /// <summary>
        ///    Returns the SessionState value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(15)]
		public virtual Quadator.TNBXSS SessionState
		{
			// Read-only Quadator.TNBXSS value. OnSessionState is a plain EventHandler whose
			// signature carries no state value, so its handlers can read this property to find out
			// the state.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SessionState", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SessionState;
			}
		}
        /// <summary>
        ///    Returns the IsLocked value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(17)]
		public virtual bool IsLocked
		{
			// Read-only flag read from the control each time. The OnSystemLock and OnSystemUnLock
			// events do not change anything stored in this wrapper.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("IsLocked", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.IsLocked;
			}
		}
        /// <summary>
        ///    Returns the Port value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(106)]
		public virtual int Port
		{
			// The port number goes to and comes from the control with no range check here.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Port", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Port;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Port", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Port = value;
            }
		}
        /// <summary>
        ///    Returns the Debug value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(107)]
		public virtual bool Debug
		{
			// Boolean passed through both ways; the directory used together with it is set
			// separately through DebugDir.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Debug", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Debug;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Debug", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Debug = value;
            }
		}
        /// <summary>
        ///    Returns the DebugDir value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(108)]
		public virtual System.String DebugDir
		{
			// The directory string is forwarded without any path validation or normalisation in
			// the wrapper.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("DebugDir", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.DebugDir;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DebugDir", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.DebugDir = value;
            }
		}
        /// <summary>
        ///    Returns the ConversionTable value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(109)]
		public virtual System.String ConversionTable
		{
			// String passed through in both directions; the wrapper neither parses nor checks its
			// contents.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ConversionTable", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ConversionTable;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ConversionTable", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ConversionTable = value;
            }
		}
        /// <summary>
        ///    Returns the CtlLocation value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(false), DispId(110)]
		public virtual System.String CtlLocation
		{
			// Reads and writes the control's Location member under a different name. A string
			// property called Location would hide the inherited Control.Location point that
			// Windows Forms uses to position this host.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("CtlLocation", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Location;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CtlLocation", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Location = value;
            }
		}
        /// <summary>
        ///    Returns the XLockDelay value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(112)]
		public virtual int XLockDelay
		{
			// Integer forwarded as is. The wrapper assumes no unit and applies no lower or upper
			// bound.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("XLockDelay", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.XLockDelay;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("XLockDelay", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.XLockDelay = value;
            }
		}
        /// <summary>
        ///    Returns the UserId value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(101)]
		public virtual System.String UserId
		{
			// Plain string passthrough. As with the other hidden properties, it is set at run time
			// rather than through designer-generated code.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("UserId", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.UserId;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("UserId", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.UserId = value;
            }
		}
        /// <summary>
        ///    Returns the Password value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(102)]
		public virtual System.String Password
		{
			// Read and written as a plain string through the control. The Hidden serialization
			// setting keeps it out of designer-generated code.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Password", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Password;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Password", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Password = value;
            }
		}
        /// <summary>
        ///    Returns the DeviceName value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(113)]
		public virtual System.String DeviceName
		{
			// String passthrough with no validation in the wrapper.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("DeviceName", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.DeviceName;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DeviceName", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.DeviceName = value;
            }
		}
        /// <summary>
        ///    Returns the RandomSeed value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(false), DispId(103)]
		public virtual System.String RandomSeed
		{
			// Read-only and Browsable(false), so it does not appear in the property grid and can
			// only be read in code.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("RandomSeed", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.RandomSeed;
			}
		}
        /// <summary>
        ///    Returns the TerminalType value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(114)]
		public virtual Quadator.RENVINIA5250XTT TerminalType
		{
			// Enum of type Quadator.RENVINIA5250XTT, passed through both ways without conversion.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("TerminalType", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.TerminalType;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("TerminalType", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.TerminalType = value;
            }
		}
        /// <summary>
        ///    Returns the CodePage value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(115)]
		public virtual Quadator.TNBXCP CodePage
		{
			// Enum of type Quadator.TNBXCP, forwarded in both directions unchanged.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("CodePage", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.CodePage;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("CodePage", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.CodePage = value;
            }
		}
        /// <summary>
        ///    Sets the ProfilesControl property
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(false), DispId(118)]
		public virtual object ProfilesControl
		{
			// Write-only: with no getter, code that needs the current value must keep its own
			// reference to the object it passed in. The object is forwarded as is, with no type
			// check here.
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ProfilesControl", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ProfilesControl = value;
			}
		}
        /// <summary>
        ///    Returns the SubKey value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(119)]
		public virtual System.String SubKey
		{
			// String passthrough in both directions.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SubKey", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SubKey;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SubKey", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SubKey = value;
            }
		}
        /// <summary>
        ///    Returns the LastErrMsg value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(120)]
		public virtual System.String LastErrMsg
		{
			// Read-only text fetched from the control on each access; the wrapper records no
			// errors of its own.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("LastErrMsg", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.LastErrMsg;
			}
		}
        /// <summary>
        ///    Returns the KeepAlive value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(122)]
		public virtual bool KeepAlive
		{
			// Boolean forwarded to and from the control with no local copy.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("KeepAlive", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.KeepAlive;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("KeepAlive", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.KeepAlive = value;
            }
		}
        /// <summary>
        ///    Returns the ExcludeEmptyFields value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(19)]
		public virtual bool ExcludeEmptyFields
		{
			// Boolean forwarded both ways. Any effect on the field collections returned by
			// HostFields or EditFields comes from the control, not from this wrapper.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ExcludeEmptyFields", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ExcludeEmptyFields;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ExcludeEmptyFields", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.ExcludeEmptyFields = value;
            }
		}
        /// <summary>
        ///    Returns the SSL value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(301)]
		public virtual bool SSL
		{
			// The SSL group, DispIds 301 to 315, is forwarded member by member like the rest. The
			// wrapper sets no defaults and does not check that the certificate, key or root files
			// exist.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSL", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSL;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSL", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSL = value;
            }
		}
        /// <summary>
        ///    Returns the SSLCertFile value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(304)]
		public virtual System.String SSLCertFile
		{
			// The file path is forwarded unchanged; the wrapper does not open or read the file.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSLCertFile", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSLCertFile;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSLCertFile", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSLCertFile = value;
            }
		}
        /// <summary>
        ///    Returns the SSLCertPassword value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(305)]
		public virtual System.String SSLCertPassword
		{
			// Passed through as a plain string, like Password, and kept out of generated code by
			// the Hidden setting.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSLCertPassword", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSLCertPassword;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSLCertPassword", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSLCertPassword = value;
            }
		}
        /// <summary>
        ///    Returns the SSLKeyFile value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(306)]
		public virtual System.String SSLKeyFile
		{
			// The path goes straight to the control; this wrapper performs no existence check.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSLKeyFile", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSLKeyFile;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSLKeyFile", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSLKeyFile = value;
            }
		}
        /// <summary>
        ///    Returns the SSLRootCertFile value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(307)]
		public virtual System.String SSLRootCertFile
		{
			// Forwarded unchanged, like the other SSL file paths.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSLRootCertFile", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSLRootCertFile;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSLRootCertFile", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSLRootCertFile = value;
            }
		}
        /// <summary>
        ///    Returns the SSLDisplay value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(308)]
		public virtual bool SSLDisplay
		{
			// Boolean passthrough with no local state.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSLDisplay", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSLDisplay;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSLDisplay", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSLDisplay = value;
            }
		}
        /// <summary>
        ///    Returns the SSLAcceptSelfSigned value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(309)]
		public virtual bool SSLAcceptSelfSigned
		{
			// This is the first of five independent accept flags, ending with SSLAcceptInvalidCA.
			// Each maps to the control boolean of the same name, and the wrapper never sets one
			// from another.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSLAcceptSelfSigned", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSLAcceptSelfSigned;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSLAcceptSelfSigned", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSLAcceptSelfSigned = value;
            }
		}
        /// <summary>
        ///    Returns the SSLAcceptExpired value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(310)]
		public virtual bool SSLAcceptExpired
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSLAcceptExpired", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSLAcceptExpired;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSLAcceptExpired", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSLAcceptExpired = value;
            }
		}
        /// <summary>
        ///    Returns the SSLAcceptNotYetValid value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(311)]
		public virtual bool SSLAcceptNotYetValid
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSLAcceptNotYetValid", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSLAcceptNotYetValid;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSLAcceptNotYetValid", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSLAcceptNotYetValid = value;
            }
		}
        /// <summary>
        ///    Returns the SSLAcceptInvalid value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(312)]
		public virtual bool SSLAcceptInvalid
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSLAcceptInvalid", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSLAcceptInvalid;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSLAcceptInvalid", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSLAcceptInvalid = value;
            }
		}
        /// <summary>
        ///    Returns the SSLAcceptInvalidCA value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(313)]
		public virtual bool SSLAcceptInvalidCA
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSLAcceptInvalidCA", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSLAcceptInvalidCA;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSLAcceptInvalidCA", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSLAcceptInvalidCA = value;
            }
		}
        /// <summary>
        ///    Returns the SSLEnableDialogs value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(314)]
		public virtual bool SSLEnableDialogs
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSLEnableDialogs", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSLEnableDialogs;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSLEnableDialogs", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSLEnableDialogs = value;
            }
		}
        /// <summary>
        ///    Returns the SSLMethod value
        ///    <p>
        ///    Exposed property
        /// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(true), DispId(315)]
		public virtual Quadator.TNBSSLMethod SSLMethod
		{
			// Enum of type Quadator.TNBSSLMethod, forwarded both ways without conversion.
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SSLMethod", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SSLMethod;
			}
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SSLMethod", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.SSLMethod = value;
            }
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.AsVariant">AsVariant</see>
        ///    <p>
        /// </summary>
		public virtual object AsVariant()
		{
			// Returns whatever object the control gives back, with no conversion or wrapping of
			// the result.
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("AsVariant", AxHost.ActiveXInvokeKind.MethodInvoke);
			return ocx.AsVariant();
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.OnEndPage">OnEndPage</see>
        ///    <p>
        /// </summary>
		public virtual void OnEndPage()
		{
			// Despite its name, this is a method rather than one of the events; it only forwards
			// the call to the control.
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("OnEndPage", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.OnEndPage();
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.OnStartPage">OnStartPage</see>
        ///    <p>
        /// </summary>
		public virtual void OnStartPage(ref object myScriptingContext)
		{
			// The context is passed by ref, so any value the control writes back into it reaches
			// the caller's variable.
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("OnStartPage", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.OnStartPage(ref myScriptingContext);
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.CloseEditor">CloseEditor</see>
        ///    <p>
        /// </summary>
		public virtual void CloseEditor(bool applyChanges)
		{
			// applyChanges is forwarded as given; the wrapper keeps no record of whether an editor
			// is open.
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("CloseEditor", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.CloseEditor(applyChanges);
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.ShowEditor">ShowEditor</see>
        ///    <p>
        /// </summary>
		public virtual void ShowEditor()
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("ShowEditor", AxHost.ActiveXInvokeKind.MethodInvoke);
			// The parameterless form passes 0 as the parent handle, so ShowEditor() behaves
			// exactly like ShowEditor(0).
			ocx.ShowEditor(0);
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.ShowEditor">ShowEditor</see>
        ///    <p>
        /// </summary>
		public virtual void ShowEditor(int handleParent)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("ShowEditor", AxHost.ActiveXInvokeKind.MethodInvoke);
            // The handle travels as an int, which is the type the control's method takes, and is
            // forwarded unchanged.
            ocx.ShowEditor(handleParent);
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.AboutBox">AboutBox</see>
        ///    <p>
        /// </summary>
		public virtual void AboutBox()
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
			// Also reached from the designer through the delegate registered in the constructor,
			// so it throws the same InvalidActiveXStateException there when the control is not
			// attached.
			ocx.AboutBox();
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.ClassNameIs">ClassNameIs</see>
        ///    <p>
        /// </summary>
		public virtual bool ClassNameIs(System.String name)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("ClassNameIs", AxHost.ActiveXInvokeKind.MethodInvoke);
			// The name string goes to the control as given, and its boolean answer is returned
			// directly.
			return ocx.ClassNameIs(name);
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.DisplayText()">DisplayText()</see>
        ///    <p>
        /// </summary>
		public virtual System.String DisplayText()
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("DisplayText", AxHost.ActiveXInvokeKind.MethodInvoke);
            // Passes -1 for row, column and length, so the no-argument form is identical to
            // DisplayText(-1, -1, -1).
            return ocx.DisplayText(-1, -1, -1);
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.DisplayText(int,int,int)">DisplayText(int,int,int)</see>
        ///    <p>
        /// </summary>
		public virtual System.String DisplayText(int row, int col, int len)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("DisplayText", AxHost.ActiveXInvokeKind.MethodInvoke);
            // Forwards row, col and len unchanged. Unlike the screen-text methods, this call
            // involves no default flags.
            return ocx.DisplayText(row, col, len);
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.SetControlHandle">SetControlHandle</see>
        ///    <p>
        /// </summary>
		public virtual void SetControlHandle(int value)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("SetControlHandle", AxHost.ActiveXInvokeKind.MethodInvoke);
			// Pairs with GetControlHandle; both carry the handle as an int, and the wrapper stores
			// nothing itself.
			ocx.SetControlHandle(value);
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.GetControlHandle">GetControlHandle</see>
        ///    <p>
        /// </summary>
		public virtual int GetControlHandle()
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetControlHandle", AxHost.ActiveXInvokeKind.MethodInvoke);
            // Returns the value the control reports; nothing set through SetControlHandle is
            // cached in the wrapper.
            return ocx.GetControlHandle();
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.get_ScreenRow">get_ScreenRow</see>
        ///    <p>
        /// </summary>
		public virtual System.String get_ScreenRow(int index)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("get_ScreenRow", AxHost.ActiveXInvokeKind.MethodInvoke);
            // Exposes the control's get_ScreenRow accessor as an ordinary method. Unlike
            // GetScreenRowEx, it takes only the index and has no flags.
            return ocx.get_ScreenRow(index);
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.SendAid">SendAid</see>
        ///    <p>
        /// </summary>
		public virtual void SendAid(System.String value)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("SendAid", AxHost.ActiveXInvokeKind.MethodInvoke);
			// Takes the key as a string, while the AidKey property uses the TNBXAID type; the
			// wrapper does no conversion between them. Calling this does not raise OnSendAid.
			ocx.SendAid(value);
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.SendKeys">SendKeys</see>
        ///    <p>
        /// </summary>
		public virtual void SendKeys(System.String dataString)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("SendKeys", AxHost.ActiveXInvokeKind.MethodInvoke);
			// dataString goes to the control untouched. This is the control's own SendKeys member,
			// not the Windows Forms SendKeys class.
			ocx.SendKeys(dataString);
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.IsConnected">IsConnected</see>
        ///    <p>
        /// </summary>
		public virtual bool IsConnected()
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("IsConnected", AxHost.ActiveXInvokeKind.MethodInvoke);
			// Queries the control on every call. The wrapper keeps no connection flag, and the
			// connect and disconnect events do not change any state here.
			return ocx.IsConnected();
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.Disconnect">Disconnect</see>
        ///    <p>
        /// </summary>
		public virtual void Disconnect()
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("Disconnect", AxHost.ActiveXInvokeKind.MethodInvoke);
			// Forwards to the control and does not raise OnDisconnect itself.
			ocx.Disconnect();
		}
        /// <summary>
        ///    Maps to the method <see cref="ITNB5250X.Connect">Connect</see>
        ///    <p>
        /// </summary>
		public virtual void Connect()
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("Connect", AxHost.ActiveXInvokeKind.MethodInvoke);
			// Returns void, so callers learn the outcome from members such as IsConnected and
			// LastErrMsg, or from the exposed events. This method raises none of those events
			// itself.
			ocx.Connect();
		}
		/// <summary>
		/// AxHost calls this override to set up event delivery. It depends on ocx having been
		/// assigned by AttachInterfaces; with a null ocx, building the cookie fails.
		/// </summary>
		protected override void CreateSink()
			{
			// Create an event multicaster to manage events.
			try 
				{
				// The multicaster is built before the cookie because it is the sink object the
				// cookie registers. If either step throws, the catch discards the exception:
				// eventMulticaster may then be set while cookie stays null, and no control events
				// are delivered.
				eventMulticaster = new AxRENVINIA5250XEventMulticaster(this);
				//hook-up the multicaster to the connection point.
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Quadator.ITNBXEvents));
				} 
			catch ( Exception ) 
				{
				}
		}
		/// <summary>
		/// AxHost calls this override when tearing down event delivery; it undoes the registration
		/// made in CreateSink.
		/// </summary>
		protected override void DetachSink()
			{
			// Disconnect the event handler
			try 
				{
				// If CreateSink never produced a cookie, this call fails and the catch discards
				// the exception, so detaching never throws to the caller.
				cookie.Disconnect();
				}
			catch ( Exception ) 
				{
				}
		}
		/// <summary>
		/// AxHost calls this override once the ActiveX instance exists, and it is the only place
		/// ocx is assigned.
		/// </summary>
		protected override void AttachInterfaces()
			{
			// GetOcx returns the underlying control object, and the cast requires it to implement
			// Quadator.ITNB5250X. Any failure is discarded and ocx keeps its previous value, so
			// while it is still null every public member throws InvalidActiveXStateException.
			try 
				{
				// Create wrappers for ocx's interfaces.
				ocx = (Quadator.ITNB5250X) GetOcx();
				}
			catch ( Exception  ) 
				{
				}
		}
        /// <summary>
        /// Each Raise method invokes its event only when at least one handler is attached, so a
        /// call with no subscribers does nothing. They are internal so that code in the same
        /// assembly can fire them; nothing in this class calls them.
        /// </summary>
        internal void RaiseOnOnMessageWaitingOff(object sender, System.EventArgs e)
        {
            if (OnMessageWaitingOff != null) OnMessageWaitingOff(sender, e);
        }
        internal void RaiseOnOnMessageWaitingOn(object sender, System.EventArgs e)
        {
            if (OnMessageWaitingOn != null) OnMessageWaitingOn(sender, e);
        }
        /// <summary>
        /// OnSendAid fires only through this method; SendAid above forwards to the control and
        /// never calls it.
        /// </summary>
        internal void RaiseOnOnSendAid(object sender, System.EventArgs e)
        {
            if (OnSendAid != null) OnSendAid(sender, e);
        }
        /// <summary>
        /// The lock pair follows the same null-check pattern; raising one does not change IsLocked,
        /// which is always read from the control.
        /// </summary>
        internal void RaiseOnOnSystemUnLock(object sender, System.EventArgs e)
        {
            if (OnSystemUnLock != null) OnSystemUnLock(sender, e);
        }
        internal void RaiseOnOnSystemLock(object sender, System.EventArgs e)
        {
            if (OnSystemLock != null) OnSystemLock(sender, e);
        }
        internal void RaiseOnOnScreenChange(object sender, System.EventArgs e)
        {
            if (OnScreenChange != null) OnScreenChange(sender, e);
        }
        /// <summary>
        /// Handlers of OnSessionState get no state value in the arguments and can read SessionState
        /// to learn it.
        /// </summary>
        internal void RaiseOnOnSessionState(object sender, System.EventArgs e)
        {
            if (OnSessionState != null) OnSessionState(sender, e);
        }
        /// <summary>
        /// OnDisconnect is raised only here, never by the Disconnect method.
        /// </summary>
        internal void RaiseOnOnDisconnect(object sender, System.EventArgs e)
        {
            if (OnDisconnect != null) OnDisconnect(sender, e);
        }
        internal void RaiseOnOnConnectionFail(object sender, System.EventArgs e)
        {
            if (OnConnectionFail != null) OnConnectionFail(sender, e);
        }
        internal void RaiseOnOnConnect(object sender, System.EventArgs e)
        {
            // OnConnect is the DefaultEvent named on the class, so it is the handler a designer
            // creates by default.
            if (OnConnect != null) OnConnect(sender, e);
        }
	}

}
