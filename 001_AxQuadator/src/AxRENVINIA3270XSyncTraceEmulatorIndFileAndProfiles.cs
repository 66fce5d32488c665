/*
 * Wraps six ActiveX controls in AxHost subclasses: a 3270 session plus sync, trace, emulator, file
 * transfer and profiles controls. Each wrapper keeps a typed ocx reference that AttachInterfaces
 * sets from GetOcx. Every wrapped property and method first checks that reference and throws
 * InvalidActiveXStateException naming itself; otherwise it passes the call straight to the
 * control. The session, emulator and file transfer wrappers also override CreateSink to advise an
 * event multicaster on the control's event interface and DetachSink to undo it. Their public
 * events fire only through internal RaiseOn methods. Controls are linked to one another through
 * object-typed setters such as TelnetControl and ProfilesControl.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxQuadator
{
    /// <summary>
    ///     AxHost wrapper for the control RENVINIA3270X, the 3270 session.
    /// </summary>
    [DesignTimeVisible(true)]
    [ClsidAttribute("{b2115e9a-aa45-4fc6-9220-a4e6bf6a1f5f}")]
    public class AxRENVINIA3270X : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds and never reset by this class. Because each
        /// member's guard tests it, a missing or failed control surfaces as
        /// InvalidActiveXStateException rather than a NullReferenceException.
        /// </summary>
        private Quadator.ITNB3270X ocx;

        /// <summary>
        /// Kept in a field so the sink object stays referenced for as long as the connection point
        /// uses it; it is only created in CreateSink.
        /// </summary>
        private AxRENVINIA3270XEventMulticaster eventMulticaster;

        /// <summary>
        /// Returned by the advise in CreateSink and used by DetachSink to undo that same
        /// connection; it stays null if CreateSink failed.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Field-like events can be invoked only inside this class, and here only the matching
        /// RaiseOn method below does so. A handler attached before the sink exists is kept and
        /// fires once events arrive.
        /// </summary>
        public event EventHandler OnMessageWaitingOff;
        public event EventHandler OnMessageWaitingOn;
        public event EventHandler OnSendAid;
        public event EventHandler OnSystemUnLock;
        public event EventHandler OnSystemLock;
        public event EventHandler OnScreenChange;
        public event EventHandler OnSessionState;
        public event EventHandler OnDisconnect;
        public event EventHandler OnConnectionFail;
        public event EventHandler OnConnect;

        /// <summary>
        /// The string handed to the base constructor is the same class id as the ClsidAttribute
        /// above, and AxHost creates the control instance from it.
        /// </summary>
        public AxRENVINIA3270X() : base("b2115e9a-aa45-4fc6-9220-a4e6bf6a1f5f")
        {
            // Routes the About box command to AboutBox, which throws while ocx is still null, for
            // example before the control has been created.
            base.SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Hidden keeps the designer from writing this value into generated code, so Host is set at
        /// run time once the control exists; DispId carries the control's dispatch id for the
        /// property.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(10)]
        public virtual string Host
        {
            // Getter and setter differ only in the ActiveXInvokeKind they report, so the exception
            // tells a failed read from a failed write.
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("Host", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Host;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("Host", ActiveXInvokeKind.PropertySet);
                }
                ocx.Host = value;
            }
        }
        /// <summary>
        /// Passed through as an int in both directions with no range check on this side.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(106)]
        public virtual int Port
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("Port", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Port;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("Port", ActiveXInvokeKind.PropertySet);
                }
                ocx.Port = value;
            }
        }
        /// <summary>
        /// Read-only and kept out of the property grid by Browsable(false); the fields object is
        /// fetched from the control on every read.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(8)]
        public virtual Quadator.TNBXFields HostFields
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("HostFields", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.HostFields;
            }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(9)]
        public virtual Quadator.TNBXFields EditFields
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("EditFields", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EditFields;
            }
        }
        /// <summary>
        /// Both accessors pass the string through untouched, null included; the wrapper itself
        /// validates nothing.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(11)]
        public virtual string ConnectionName
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("ConnectionName", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ConnectionName;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("ConnectionName", ActiveXInvokeKind.PropertySet);
                }
                ocx.ConnectionName = value;
            }
        }
        /// <summary>
        /// Write-only because only a setter is wrapped. The object is handed to the control without
        /// any type check, so a wrong object is reported, if at all, by the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(120)]
        public virtual object ProfilesControl
        {
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("ProfilesControl", ActiveXInvokeKind.PropertySet);
                }
                ocx.ProfilesControl = value;
            }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(121)]
        public virtual string SubKey
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("SubKey", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SubKey;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("SubKey", ActiveXInvokeKind.PropertySet);
                }
                ocx.SubKey = value;
            }
        }
        /// <summary>
        /// Read-only, so the latest error text can be read after a call but not cleared through
        /// this wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(122)]
        public virtual string LastErrMsg
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("LastErrMsg", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.LastErrMsg;
            }
        }
        /// <summary>
        /// Keeps the get_ accessor name the interop interface exposes, so C# callers invoke it as a
        /// method; the index is passed on unchecked.
        /// </summary>
        public virtual string get_ScreenRow(int index)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("get_ScreenRow", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.get_ScreenRow(index);
        }
        /// <summary>
        /// The AID string reaches the control unchanged; no list of valid names is kept here.
        /// </summary>
        public virtual void SendAid(string value)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("SendAid", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SendAid(value);
        }
        /// <summary>
        /// This is the control's own method, not System.Windows.Forms.SendKeys; the text goes to
        /// the session through ocx.
        /// </summary>
        public virtual void SendKeys(string dataString)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("SendKeys", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SendKeys(dataString);
        }
        /// <summary>
        /// Asks the control on each call rather than tracking connect and disconnect events, so its
        /// answer does not depend on the event sink.
        /// </summary>
        public virtual bool IsConnected()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("IsConnected", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.IsConnected();
        }
        /// <summary>
        /// Returns nothing, so the outcome has to be read afterwards, for example through
        /// IsConnected.
        /// </summary>
        public virtual void Connect()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("Connect", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Connect();
        }
        public virtual void Disconnect()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("Disconnect", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Disconnect();
        }
        /// <summary>
        /// The parent handle is an int, so a caller holding an IntPtr must convert it first; this
        /// wrapper has no parameterless overload.
        /// </summary>
        public virtual void ShowEditor(int handleParent)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("ShowEditor", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.ShowEditor(handleParent);
        }
        public virtual void AboutBox()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }

        /// <summary>
        /// Internal so the event multicaster in this assembly can call them. The sender argument is
        /// forwarded as given, not replaced with this wrapper, and with no handler attached the
        /// call does nothing.
        /// </summary>
        internal void RaiseOnOnMessageWaitingOff(object sender, EventArgs e)
        {
            if (OnMessageWaitingOff != null) OnMessageWaitingOff(sender, e);
        }
        internal void RaiseOnOnMessageWaitingOn(object sender, EventArgs e)
        {
            if (OnMessageWaitingOn != null) OnMessageWaitingOn(sender, e);
        }
        internal void RaiseOnOnSendAid(object sender, EventArgs e)
        {
            if (OnSendAid != null) OnSendAid(sender, e);
        }
        internal void RaiseOnOnSystemUnLock(object sender, EventArgs e)
        {
            if (OnSystemUnLock != null) OnSystemUnLock(sender, e);
        }
        internal void RaiseOnOnSystemLock(object sender, EventArgs e)
        {
            if (OnSystemLock != null) OnSystemLock(sender, e);
        }
        internal void RaiseOnOnScreenChange(object sender, EventArgs e)
        {
            if (OnScreenChange != null) OnScreenChange(sender, e);
        }
        internal void RaiseOnOnSessionState(object sender, EventArgs e)
        {
            if (OnSessionState != null) OnSessionState(sender, e);
        }
        internal void RaiseOnOnDisconnect(object sender, EventArgs e)
        {
            if (OnDisconnect != null) OnDisconnect(sender, e);
        }
        internal void RaiseOnOnConnectionFail(object sender, EventArgs e)
        {
            if (OnConnectionFail != null) OnConnectionFail(sender, e);
        }
        internal void RaiseOnOnConnect(object sender, EventArgs e)
        {
            if (OnConnect != null) OnConnect(sender, e);
        }

        /// <summary>
        /// AxHost calls this to hook up events, and it relies on ocx already being set because the
        /// cookie advises on that object for the ITNBXEvents interface.
        /// </summary>
        protected override void CreateSink()
        {
            try {
                // Created before the cookie so the advise has a sink to register, and stored so it
                // outlives this method.
                eventMulticaster = new AxRENVINIA3270XEventMulticaster(this);
                // Any failure here, including one caused by a null ocx, is swallowed by the catch
                // below, leaving the wrapper with no events and cookie null.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Quadator.ITNBXEvents));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// Undoes the advise made in CreateSink so the control stops calling into the multicaster.
        /// </summary>
        protected override void DetachSink()
        {
            try {
                // If CreateSink failed, cookie is null and the exception from this call is caught,
                // so detaching does not throw.
                cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// The only place ocx is assigned; AxHost calls it once the ActiveX instance exists.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try {
                // A failed GetOcx or a cast to the wrong interface is swallowed. ocx then stays
                // null, so each wrapped member throws its invalid-state exception later instead of
                // here.
                ocx = ((Quadator.ITNB3270X)(GetOcx()));
            }
            catch (System.Exception) {
            }
        }
    }

    /// <summary>
    ///     AxHost wrapper for the control RenviniaXSync, which waits on the session's screens.
    /// </summary>
    [DesignTimeVisible(true)]
    [ClsidAttribute("{1aaca552-8fc5-11d4-b80b-000021482a7c}")]
    public class AxRenviniaXSync : AxHost
    {
        /// <summary>
        /// Same role as in the session wrapper: null until AttachInterfaces succeeds, and checked
        /// by each member below.
        /// </summary>
        private Quadator.IRenviniaXSync ocx;

        /// <summary>
        /// With no CreateSink or DetachSink override this wrapper exposes no events; results come
        /// back only as return values.
        /// </summary>
        public AxRenviniaXSync() : base("1aaca552-8fc5-11d4-b80b-000021482a7c")
        {
            base.SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Write-only: whatever object is set goes to the control as is, and the wrapper cannot
        /// read it back.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(15)]
        public virtual object TelnetControl
        {
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("TelnetControl", ActiveXInvokeKind.PropertySet);
                }
                ocx.TelnetControl = value;
            }
        }
        /// <summary>
        /// Unlike TelnetControl it can be read back, returning whatever object the control
        /// currently holds.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(16)]
        public virtual object TraceControl
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("TraceControl", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.TraceControl;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("TraceControl", ActiveXInvokeKind.PropertySet);
                }
                ocx.TraceControl = value;
            }
        }
        /// <summary>
        /// An int passed through both ways with no range or unit check here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(17)]
        public virtual int EmptyScreenDelay
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("EmptyScreenDelay", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EmptyScreenDelay;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("EmptyScreenDelay", ActiveXInvokeKind.PropertySet);
                }
                ocx.EmptyScreenDelay = value;
            }
        }
        /// <summary>
        /// Returns the control's bool unchanged; the meaning and unit of timeOut are left to the
        /// control.
        /// </summary>
        public virtual bool WaitForConnect(int timeOut)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("WaitForConnect", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.WaitForConnect(timeOut);
        }
        /// <summary>
        /// Same shape as WaitForConnect: a timeout goes in and the control's bool comes out, with
        /// no retry on this side.
        /// </summary>
        public virtual bool WaitForScreen(int timeOut)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("WaitForScreen", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.WaitForScreen(timeOut);
        }
        public virtual bool WaitForUnlock(int timeOut)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("WaitForUnlock", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.WaitForUnlock(timeOut);
        }
        /// <summary>
        /// The value string and timeout both go to the control unchanged; an empty or null value is
        /// not rejected here.
        /// </summary>
        public virtual bool WaitFor(string value, int timeOut)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("WaitFor", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.WaitFor(value, timeOut);
        }
        public virtual bool Wait(int timeOut)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("Wait", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.Wait(timeOut);
        }
        /// <summary>
        /// Same name as the session's SendKeys, but it calls this control's own interface; the
        /// wrapper does not forward it to the session itself.
        /// </summary>
        public virtual void SendKeys(string keys)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("SendKeys", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SendKeys(keys);
        }
        /// <summary>
        /// Unlike the session wrapper's Connect, this one takes a timeout and returns the control's
        /// bool.
        /// </summary>
        public virtual bool Connect(int timeOut)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("Connect", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.Connect(timeOut);
        }
        public virtual bool Disconnect(int timeOut)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("Disconnect", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.Disconnect(timeOut);
        }
        public virtual void AboutBox()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }

        /// <summary>
        /// Casts to IRenviniaXSync; a mismatch is swallowed and leaves every wrapped member
        /// throwing.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try {
                ocx = ((Quadator.IRenviniaXSync)(GetOcx()));
            }
            catch (System.Exception) {
            }
        }
    }

    /// <summary>
    ///     AxHost wrapper for the control RenviniaXTrace, the trace window.
    /// </summary>
    [DesignTimeVisible(true)]
    [ClsidAttribute("{1aaca556-8fc5-11d4-b80b-000021482a7c}")]
    public class AxRenviniaXTrace : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces casts the created control to IRenviniaXTrace.
        /// </summary>
        private Quadator.IRenviniaXTrace ocx;

        public AxRenviniaXTrace() : base("1aaca556-8fc5-11d4-b80b-000021482a7c")
        {
            base.SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Write-only link to another control; the object is passed untouched and cannot be read
        /// back through this wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(2)]
        public virtual object TelnetControl
        {
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("TelnetControl", ActiveXInvokeKind.PropertySet);
                }
                ocx.TelnetControl = value;
            }
        }
        /// <summary>
        /// The message goes to the control as is. If the control is missing, nothing is buffered
        /// and the call throws.
        /// </summary>
        public virtual void Trace(string msg)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("Trace", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Trace(msg);
        }
        /// <summary>
        /// ShowTrace and HideTrace each make a single call; the wrapper keeps no visibility flag,
        /// so a caller needing that state must track it.
        /// </summary>
        public virtual void ShowTrace()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("ShowTrace", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.ShowTrace();
        }
        public virtual void HideTrace()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("HideTrace", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.HideTrace();
        }
        public virtual void AboutBox()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }

        protected override void AttachInterfaces()
        {
            try {
                ocx = ((Quadator.IRenviniaXTrace)(GetOcx()));
            }
            catch (System.Exception) {
            }
        }
    }

    /// <summary>
    ///     AxHost wrapper for the control RenviniaXEmulator, the emulator screen.
    /// </summary>
    [DesignTimeVisible(true)]
    [ClsidAttribute("{1a345571-1459-41d3-8b06-5643992db22e}")]
    public class AxRenviniaXEmulator : AxHost
    {
        /// <summary>
        /// Typed reference to the emulator control, assigned only in AttachInterfaces.
        /// </summary>
        private Quadator.IRenviniaXEmulator ocx;

        /// <summary>
        /// Holds the emulator's own sink, separate from the session wrapper's, for the life of the
        /// advise.
        /// </summary>
        private AxRenviniaXEmulatorEventMulticaster eventMulticaster;

        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Raised only through the RaiseOn methods further down, and only after CreateSink has
        /// advised the emulator's event interface.
        /// </summary>
        public event EventHandler OnCursorPos;
        public event EventHandler OnInsertModeChange;
        public event EventHandler OnInputInhibitChange;
        public event EventHandler OnDblClick;
        public event EventHandler OnClick;

        public AxRenviniaXEmulator() : base("1a345571-1459-41d3-8b06-5643992db22e")
        {
            base.SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// ProfilesControl, TelnetControl and AidHookControl are all write-only object setters; the
        /// wrapper checks neither type nor null before handing the object on.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(1)]
        public virtual object ProfilesControl
        {
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("ProfilesControl", ActiveXInvokeKind.PropertySet);
                }
                ocx.ProfilesControl = value;
            }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(2)]
        public virtual object TelnetControl
        {
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("TelnetControl", ActiveXInvokeKind.PropertySet);
                }
                ocx.TelnetControl = value;
            }
        }
        /// <summary>
        /// Set like the other two links; there is no way to read it back through this wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(3)]
        public virtual object AidHookControl
        {
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("AidHookControl", ActiveXInvokeKind.PropertySet);
                }
                ocx.AidHookControl = value;
            }
        }
        /// <summary>
        /// A plain bool round trip; the wrapper adds no side effect of its own when the value
        /// changes.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(4)]
        public virtual bool EnableSelection
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("EnableSelection", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EnableSelection;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("EnableSelection", ActiveXInvokeKind.PropertySet);
                }
                ocx.EnableSelection = value;
            }
        }
        /// <summary>
        /// Copy and Paste each make a single argument-free call; the wrapper does not touch the
        /// Windows Forms Clipboard itself.
        /// </summary>
        public virtual void Copy()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("Copy", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Copy();
        }
        public virtual void Paste()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("Paste", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Paste();
        }
        /// <summary>
        /// Takes no printer or options argument here, so any such choice is left to the control.
        /// </summary>
        public virtual void PrintScreen()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("PrintScreen", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.PrintScreen();
        }
        /// <summary>
        /// Parameterless, unlike the session wrapper's ShowEditor, which takes a parent handle.
        /// </summary>
        public virtual void ShowEditor()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("ShowEditor", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.ShowEditor();
        }
        public virtual void AboutBox()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }

        /// <summary>
        /// Same pattern as the session wrapper: internal entry points for the multicaster that pass
        /// its sender and arguments through unchanged.
        /// </summary>
        internal void RaiseOnOnCursorPos(object sender, EventArgs e)
        {
            if (OnCursorPos != null) OnCursorPos(sender, e);
        }
        internal void RaiseOnOnInsertModeChange(object sender, EventArgs e)
        {
            if (OnInsertModeChange != null) OnInsertModeChange(sender, e);
        }
        internal void RaiseOnOnInputInhibitChange(object sender, EventArgs e)
        {
            if (OnInputInhibitChange != null) OnInputInhibitChange(sender, e);
        }
        internal void RaiseOnOnDblClick(object sender, EventArgs e)
        {
            if (OnDblClick != null) OnDblClick(sender, e);
        }
        internal void RaiseOnOnClick(object sender, EventArgs e)
        {
            if (OnClick != null) OnClick(sender, e);
        }

        /// <summary>
        /// Advises the multicaster on IRenviniaXEmulatorEvents; failures, a null ocx among them,
        /// are swallowed and leave the five events silent.
        /// </summary>
        protected override void CreateSink()
        {
            try {
                eventMulticaster = new AxRenviniaXEmulatorEventMulticaster(this);
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Quadator.IRenviniaXEmulatorEvents));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// Throws nothing even when cookie is null, because the catch covers the failed Disconnect.
        /// </summary>
        protected override void DetachSink()
        {
            try {
                cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// A failed cast here leaves ocx null, so the later CreateSink has no source to advise on.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try {
                ocx = ((Quadator.IRenviniaXEmulator)(GetOcx()));
            }
            catch (System.Exception) {
            }
        }
    }

    /// <summary>
    ///     AxHost wrapper for the control RenviniaXIndFile, the file transfer.
    /// </summary>
    [DesignTimeVisible(true)]
    [ClsidAttribute("{cacea8d1-c251-4534-bb7a-2f1bf789f6d8}")]
    public class AxRenviniaXIndFile : AxHost
    {
        /// <summary>
        /// Typed reference for the file transfer control; null until AttachInterfaces succeeds.
        /// </summary>
        private Quadator.IRenviniaXIndFile ocx;

        private AxRenviniaXIndFileEventMulticaster eventMulticaster;

        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Fired only from the RaiseOn methods below once the sink is advised; the wrapper keeps no
        /// transfer state of its own.
        /// </summary>
        public event EventHandler OnAborting;
        public event EventHandler OnComplete;
        public event EventHandler OnRunning;
        public event EventHandler OnUpdateLength;

        public AxRenviniaXIndFile() : base("cacea8d1-c251-4534-bb7a-2f1bf789f6d8")
        {
            base.SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(1)]
        public virtual object ProfilesControl
        {
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("ProfilesControl", ActiveXInvokeKind.PropertySet);
                }
                ocx.ProfilesControl = value;
            }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(2)]
        public virtual object TelnetControl
        {
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("TelnetControl", ActiveXInvokeKind.PropertySet);
                }
                ocx.TelnetControl = value;
            }
        }
        /// <summary>
        /// Send and Receive take no arguments and return nothing, so the wrapper offers no way to
        /// learn the outcome except through the events above.
        /// </summary>
        public virtual void Send()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("Send", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Send();
        }
        public virtual void Receive()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("Receive", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Receive();
        }
        public virtual void AboutBox()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }

        /// <summary>
        /// Internal hooks for the multicaster; each forwards to its event only when a handler is
        /// attached, so with none the call does nothing.
        /// </summary>
        internal void RaiseOnOnAborting(object sender, EventArgs e)
        {
            if (OnAborting != null) OnAborting(sender, e);
        }
        internal void RaiseOnOnComplete(object sender, EventArgs e)
        {
            if (OnComplete != null) OnComplete(sender, e);
        }
        internal void RaiseOnOnRunning(object sender, EventArgs e)
        {
            if (OnRunning != null) OnRunning(sender, e);
        }
        internal void RaiseOnOnUpdateLength(object sender, EventArgs e)
        {
            if (OnUpdateLength != null) OnUpdateLength(sender, e);
        }

        /// <summary>
        /// Advises on IRenviniaXIndFileEvents. As with the other sinks, a failure is swallowed and
        /// the transfer events never fire.
        /// </summary>
        protected override void CreateSink()
        {
            try {
                eventMulticaster = new AxRenviniaXIndFileEventMulticaster(this);
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Quadator.IRenviniaXIndFileEvents));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// Does not throw after a failed CreateSink, since the exception from the null cookie is
        /// caught.
        /// </summary>
        protected override void DetachSink()
        {
            try {
                cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// The only assignment of ocx for this wrapper; failures leave it null.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try {
                ocx = ((Quadator.IRenviniaXIndFile)(GetOcx()));
            }
            catch (System.Exception) {
            }
        }
    }

    /// <summary>
    ///     AxHost wrapper for the control RenviniaXProfiles, the named profiles.
    /// </summary>
    [DesignTimeVisible(true)]
    [ClsidAttribute("{578ff131-26a5-11d4-b7d1-000021482a7c}")]
    public class AxRenviniaXProfiles : AxHost
    {
        /// <summary>
        /// Reference to the profiles control; this wrapper has no events and no sink.
        /// </summary>
        private Quadator.IRenviniaXProfiles ocx;

        public AxRenviniaXProfiles() : base("578ff131-26a5-11d4-b7d1-000021482a7c")
        {
            base.SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Renames the control's get_Items accessor to Items, taking the sub key as its index; the
        /// returned IMyStrings object comes straight from the control.
        /// </summary>
        public virtual Quadator.IMyStrings Items(string subKey)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("Items", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.get_Items(subKey);
        }
        public virtual void AboutBox()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }

        /// <summary>
        /// Casts to IRenviniaXProfiles; any failure is swallowed, so Items and AboutBox throw the
        /// invalid-state exception when called.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try {
                ocx = ((Quadator.IRenviniaXProfiles)(GetOcx()));
            }
            catch (System.Exception) {
            }
        }
    }
}
