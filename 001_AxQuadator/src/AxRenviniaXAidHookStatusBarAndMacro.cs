using Microsoft.Win32;
using stdole;
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Design;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security.Permissions;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using Font = System.Drawing.Font;

namespace AxQuadator
{
    /// <summary>
    ///     AxHost wrapper class generated for the ActiveX control with progid QuadaTor.RenviniaXAidHook. This class supports the .NET framework infrastructure and is not intended to be used directly from your code. Please use the non-AxHost wrapper class, 'RenviniaXAidHook' interface or class, instead.
    /// </summary>
    /// <remarks>
    ///     This class is the AxHost wrapper class associated with the ActiveX control with progid QuadaTor.RenviniaXAidHook. This AxHost wrapper allows the ActiveX control to be accessed as a full-fledged .NET Framework control.
    /// </remarks>
    /// <seealso cref="AxHost" />
    [DesignTimeVisible(true)]
    [ClsidAttribute("{6ecc431d-ad1f-4286-92a1-7dfc3dad0ba4}")]
    public class AxRenviniaXAidHook : AxHost
    {
        #region Private fields

        /// <summary>
        ///     Holds a reference to the ActiveX control instance as exposed by the CLR RCW.
        /// </summary>
        private Quadator.IRenviniaXAidHook ocx;

        /// <summary>
        ///     Holds a reference to the EventMulticaster for this control instance.
        /// </summary>
        private AxRenviniaXAidHookEventMulticaster eventMulticaster;

        /// <summary>
        ///     Maintains the ConnectionPoint cookie between this class and the ConnectionPoint on the source ActiveX control.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        #endregion

        #region Event delegates

        /// <summary>
        ///     Delegate to handle control events.
        /// </summary>
        private IRenviniaXAidHookEvents_OnAidKeyEventHandler onAidKey;
        #endregion

        /// <summary>
        ///     Creates a new AxHost instance with the specified CLSID.
        /// </summary>
        public AxRenviniaXAidHook() : base("6ecc431d-ad1f-4286-92a1-7dfc3dad0ba4")
        {
            // This registers the AboutBox method as the about-box delegate. If the control has not
            // attached yet when the about box is requested, the call throws
            // InvalidActiveXStateException.
            base.SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
        }

        #region Public Control Events

        /// <summary>
        ///     Occurs when the control reports an AID key.
        /// </summary>
        /// <remarks>The handler receives an IRenviniaXAidHookEvents_OnAidKeyEvent containing the parameters sent with the event.</remarks>
        public event IRenviniaXAidHookEvents_OnAidKeyEventHandler OnAidKey
        {
            // Synchronized locks on this instance, so adding and removing handlers from different
            // threads cannot lose a subscription to a racing delegate combine.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { onAidKey += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { onAidKey -= value; }
        }
        #endregion

        #region Public Control properties

        /// <summary>
        ///     .
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(37)]
        public virtual bool Active
        {
            get {
                // Every member checks ocx first. Before the control is created or attached, the
                // call throws InvalidActiveXStateException naming the member and the kind of
                // access.
                if (ocx == null) {
                    throw new InvalidActiveXStateException("Active", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Active;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("Active", ActiveXInvokeKind.PropertySet);
                }
                ocx.Active = value;
            }
        }
        /// <summary>
        ///     .
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(39)]
        public virtual string KbdFile
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("KbdFile", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.KbdFile;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("KbdFile", ActiveXInvokeKind.PropertySet);
                }
                ocx.KbdFile = value;
            }
        }
        /// <summary>
        ///     .
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(41)]
        public virtual Quadator.RENVINIAKbdKind KbdKind
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("KbdKind", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.KbdKind;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("KbdKind", ActiveXInvokeKind.PropertySet);
                }
                ocx.KbdKind = value;
            }
        }
        /// <summary>
        ///     .
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(4)]
        public virtual object Mapping5250
        {
            // This value is passed to the control as an untyped object, and no conversion is made
            // here. The same holds for Mapping3270.
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("Mapping5250", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Mapping5250;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("Mapping5250", ActiveXInvokeKind.PropertySet);
                }
                ocx.Mapping5250 = value;
            }
        }
        /// <summary>
        ///     .
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(5)]
        public virtual object Mapping3270
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("Mapping3270", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Mapping3270;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("Mapping3270", ActiveXInvokeKind.PropertySet);
                }
                ocx.Mapping3270 = value;
            }
        }
        /// <summary>
        ///     .
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(6)]
        public virtual object ProfilesControl
        {
            // This property is write-only, and the wrapper keeps no copy of the object it
            // forwards. The same applies to TelnetControl and EmulatorControl.
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("ProfilesControl", ActiveXInvokeKind.PropertySet);
                }
                ocx.ProfilesControl = value;
            }
        }
        /// <summary>
        ///     .
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(7)]
        public virtual string Profile
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("Profile", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Profile;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("Profile", ActiveXInvokeKind.PropertySet);
                }
                ocx.Profile = value;
            }
        }
        /// <summary>
        ///     Contains the handle for the window.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
        [ComAliasName("System.Int32")]
        public virtual int HWND
        {
            // This is a 32-bit int, so it cannot carry a full 64-bit window handle.
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("HWND", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.HWND;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("HWND", ActiveXInvokeKind.PropertySet);
                }
                ocx.HWND = value;
            }
        }
        /// <summary>
        ///     .
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(2)]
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
        #endregion

        #region Public methods

        /// <summary>
        ///     Sets the Handle property of the ActiveX control.
        /// </summary>
        /// <param name="value">The Handle property of the ActiveX control.</param>
        public virtual void SetControlHandle(int value)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("SetControlHandle", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetControlHandle(value);
        }
        
        /// <summary>
        ///     Returns the current control instance cast into a COM VARIANT.
        /// </summary>
        /// <returns>An instance of System.Object containing the current ActiveX control instance cast to a COM VARIANT.</returns>
        public virtual object AsVariant()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("AsVariant", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.AsVariant();
        }
        
        /// <summary>
        ///     Returns the Handle property of the ActiveX control.
        /// </summary>
        /// <returns>The Handle property of the ActiveX control.</returns>
        public virtual int GetControlHandle()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("GetControlHandle", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetControlHandle();
        }
        
        /// <summary>
        ///     Shows the editor of the ActiveX control.
        /// </summary>
        public virtual void ShowEditor()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("ShowEditor", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.ShowEditor();
        }
        
        /// <summary>
        ///     .
        /// </summary>
        public virtual void AboutBox()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }
        
        /// <summary>
        ///     Returns a bool value that indicates whether the specified ActiveX control name matches the one defined in IDL.
        /// </summary>
        /// <returns>A bool value indicating whether the name matches or not.</returns>
        /// <param name="name">The ActiveX control name to compare against. This should match the name defined in IDL.</param>
        public virtual bool ClassNameIs(string name)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("ClassNameIs", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ClassNameIs(name);
        }
        #endregion

        #region Event handlers

        /// <summary>
        ///     OnAidKey event multicaster.
        /// </summary>
        internal bool RaiseOnOnAidKey(object sender, IRenviniaXAidHookEvents_OnAidKeyEvent e)
        {
            // Returns false when no handler is attached, so the control sees the key as not
            // handled. With several handlers, Invoke runs all of them and the last handler's
            // return value is the one reported back.
            return onAidKey != null && onAidKey.Invoke(sender, e);
        }
        #endregion

        #region Underlying ActiveX control lifetime methods

        /// <summary>
        ///     Creates the connection point between the control and the client.
        /// </summary>
        protected override void CreateSink()
        {
            // The multicaster has to exist before the cookie is created, because the connection
            // point passes it to the control as the event sink. Any failure is swallowed, so the
            // control simply raises no events.
            try {
                eventMulticaster = new AxRenviniaXAidHookEventMulticaster(this);
                // If AttachInterfaces failed, ocx is null here and this constructor throws. The
                // exception is caught, and no events are delivered.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Quadator.IRenviniaXAidHookEvents));
            }
            catch (System.Exception) {
            }
            
        }
        
        /// <summary>
        ///     Detaches the connection point between the control and the client.
        /// </summary>
        protected override void DetachSink()
        {
            // If CreateSink failed, cookie is null here. The resulting exception is swallowed, so
            // detaching never interrupts teardown.
            try {
                cookie.Disconnect();
            }
            catch (System.Exception) {
            }
            
        }
        
        /// <summary>
        ///     Called when the control is initially created.
        /// </summary>
        protected override void AttachInterfaces()
        {
            // A failed cast or creation leaves ocx null. Every member then throws
            // InvalidActiveXStateException instead of this method failing.
            try {
                ocx = ((Quadator.IRenviniaXAidHook)(GetOcx()));
            }
            catch (System.Exception) {
            }
        }
        #endregion
    }

    /// <summary>
    ///     AxHost wrapper class generated for the ActiveX control with progid QuadaTor.RenviniaXStatusBar. This class supports the .NET framework infrastructure and is not intended to be used directly from your code. Please use the non-AxHost wrapper class, 'RenviniaXStatusBar' interface or class, instead.
    /// </summary>
    /// <remarks>
    ///     This class is the AxHost wrapper class associated with the ActiveX control with progid QuadaTor.RenviniaXStatusBar. This AxHost wrapper allows the ActiveX control to be accessed as a full-fledged .NET Framework control.
    /// </remarks>
    /// <seealso cref="AxHost" />
    [DesignTimeVisible(true)]
    [ClsidAttribute("{dc68e12b-8dd1-464c-b763-38be09ed9422}")]
    public class AxRenviniaXStatusBar : AxHost
    {
        #region Private fields

        /// <summary>
        ///     Holds a reference to the ActiveX control instance as exposed by the CLR RCW.
        /// </summary>
        private Quadator.IRenviniaXStatusBar ocx;
        #endregion

        /// <summary>
        ///     Creates a new AxHost instance with the specified CLSID.
        /// </summary>
        public AxRenviniaXStatusBar() : base("dc68e12b-8dd1-464c-b763-38be09ed9422")
        {
            // This wrapper has no events, so it overrides neither CreateSink nor DetachSink.
            base.SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
        }

        #region Public Control properties

        /// <summary>
        ///     Gets or sets the Visible property of the ActiveX control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(4)]
        public virtual bool CtlVisible
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("CtlVisible", ActiveXInvokeKind.PropertyGet);
                }
                // CtlVisible maps to the control's own Visible property. This keeps it separate
                // from Control.Visible, which controls the host window.
                return ocx.Visible;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("CtlVisible", ActiveXInvokeKind.PropertySet);
                }
                ocx.Visible = value;
            }
        }
        /// <summary>
        ///     Gets or sets the value of the underlying Font properties.
        /// </summary>
        [Browsable(true)]
        [DispId(-512)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("stdole.IFontDisp")]
        public override Font Font
        {
            get {
                // PropsValid is false while AxHost is still loading properties. During that time
                // the getter returns the host's font rather than querying the control.
                if (((ocx != null) && base.PropsValid())) {
                    return GetFontFromIFont(this.ocx.Font);
                }
                return base.Font;
            }
            set {
                // The conversion happens before base.Font is assigned, so both the host and the
                // control receive the same value. If ocx is null, only the host's font changes and
                // the control is not updated later by this setter.
                stdole.IFontDisp font = ((stdole.IFontDisp)(GetIFontFromFont(value)));
                base.Font = value;
                if ((ocx != null)) {
                    // This uses let_Font, so the control receives the IFontDisp value.
                    ocx.let_Font(font);
                }
            }
        }
        /// <summary>
        ///     .
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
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
        ///     .
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(2)]
        public virtual object EmulatorControl
        {
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("EmulatorControl", ActiveXInvokeKind.PropertySet);
                }
                ocx.EmulatorControl = value;
            }
        }
        #endregion

        #region Public methods

        /// <summary>
        ///     Sets the Handle property of the ActiveX control.
        /// </summary>
        /// <param name="value">The Handle property of the ActiveX control.</param>
        public virtual void SetControlHandle(int value)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("SetControlHandle", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetControlHandle(value);
        }
        
        /// <summary>
        ///     Returns the Handle property of the ActiveX control.
        /// </summary>
        /// <returns>The Handle property of the ActiveX control.</returns>
        public virtual int GetControlHandle()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("GetControlHandle", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetControlHandle();
        }
        
        /// <summary>
        ///     Returns the current control instance cast into a COM VARIANT.
        /// </summary>
        /// <returns>An instance of System.Object containing the current ActiveX control instance cast to a COM VARIANT.</returns>
        public virtual object AsVariant()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("AsVariant", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.AsVariant();
        }
        
        /// <summary>
        ///     Returns a bool value that indicates whether the specified ActiveX control name matches the one defined in IDL.
        /// </summary>
        /// <returns>A bool value indicating whether the name matches or not.</returns>
        /// <param name="name">The ActiveX control name to compare against. This should match the name defined in IDL.</param>
        public virtual bool ClassNameIs(string name)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("ClassNameIs", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ClassNameIs(name);
        }
        
        /// <summary>
        ///     .
        /// </summary>
        public virtual void AboutBox()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }
        #endregion

        #region Underlying ActiveX control lifetime methods

        /// <summary>
        ///     Called when the control is initially created.
        /// </summary>
        protected override void AttachInterfaces()
        {
            // A failed cast or creation leaves ocx null, and every member then throws
            // InvalidActiveXStateException.
            try {
                ocx = ((Quadator.IRenviniaXStatusBar)(GetOcx()));
            }
            catch (System.Exception) {
            }
        }
        #endregion
    }

    /// <summary>
    ///     AxHost wrapper class generated for the ActiveX control with progid QuadaTor.RenviniaXMacro. This class supports the .NET framework infrastructure and is not intended to be used directly from your code. Please use the non-AxHost wrapper class, 'RenviniaXMacro' interface or class, instead.
    /// </summary>
    /// <remarks>
    ///     This class is the AxHost wrapper class associated with the ActiveX control with progid QuadaTor.RenviniaXMacro. This AxHost wrapper allows the ActiveX control to be accessed as a full-fledged .NET Framework control.
    /// </remarks>
    /// <seealso cref="AxHost" />
    [DesignTimeVisible(true)]
    [DefaultEvent("OnStartRecording")]
    [ClsidAttribute("{05881966-3df0-4d57-8244-d16125e7a41a}")]
    public class AxRenviniaXMacro : AxHost
    {
        #region Private fields

        /// <summary>
        ///     Holds a reference to the ActiveX control instance as exposed by the CLR RCW.
        /// </summary>
        private Quadator.IRenviniaXMacro ocx;

        /// <summary>
        ///     Holds a reference to the EventMulticaster for this control instance.
        /// </summary>
        private AxRenviniaXMacroEventMulticaster eventMulticaster;

        /// <summary>
        ///     Maintains the ConnectionPoint cookie between this class and the ConnectionPoint on the source ActiveX control.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        #endregion

        #region Event delegates

        /// <summary>
        ///     Delegate to handle control events.
        /// </summary>
        private EventHandler onStopPlaying;

        /// <summary>
        ///     Delegate to handle control events.
        /// </summary>
        private EventHandler onStartPlaying;

        /// <summary>
        ///     Delegate to handle control events.
        /// </summary>
        private EventHandler onStopRecording;

        /// <summary>
        ///     Delegate to handle control events.
        /// </summary>
        private EventHandler onStartRecording;
        #endregion

        /// <summary>
        ///     Creates a new AxHost instance with the specified CLSID.
        /// </summary>
        public AxRenviniaXMacro() : base("05881966-3df0-4d57-8244-d16125e7a41a")
        {
            base.SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
        }

        #region Public Control Events

        /// <summary>
        ///     Notifies us when playing a macro has Stopped.
        /// </summary>
        public event EventHandler OnStopPlaying
        {
            // Synchronized locks on this instance while the handler list changes. The same applies
            // to the other macro events.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { onStopPlaying += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { onStopPlaying -= value; }
        }


        /// <summary>
        ///     Notifies us when playing back a macro has started.
        /// </summary>
        public event EventHandler OnStartPlaying
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { onStartPlaying += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { onStartPlaying -= value; }
        }


        /// <summary>
        ///     Notifies us when recording of a macro has stopped.
        /// </summary>
        public event EventHandler OnStopRecording
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { onStopRecording += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { onStopRecording -= value; }
        }


        /// <summary>
        ///     Notifies us when recording of a macro has started.
        /// </summary>
        public event EventHandler OnStartRecording
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { onStartRecording += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { onStartRecording -= value; }
        }
        #endregion

        #region Public Control properties

        /// <summary>
        ///     Macro to automatically start.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(26)]
        public virtual string AutoStartMacro
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("AutoStartMacro", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.AutoStartMacro;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("AutoStartMacro", ActiveXInvokeKind.PropertySet);
                }
                ocx.AutoStartMacro = value;
            }
        }
        /// <summary>
        ///     Current state of the macro control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(39)]
        public virtual Quadator.RENVINIAMacroState CtlState
        {
            // There is no setter, so the state can only be read here.
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("CtlState", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.State;
            }
        }
        /// <summary>
        ///     .
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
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
        /// <summary>
        ///     .
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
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
        ///     .
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(3)]
        public virtual string MacroName
        {
            get {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("MacroName", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.MacroName;
            }
            set {
                if (ocx == null) {
                    throw new InvalidActiveXStateException("MacroName", ActiveXInvokeKind.PropertySet);
                }
                ocx.MacroName = value;
            }
        }
        /// <summary>
        ///     .
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(5)]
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
        #endregion

        #region Public methods

        /// <summary>
        ///     Sets the Handle property of the ActiveX control.
        /// </summary>
        /// <param name="value">The Handle property of the ActiveX control.</param>
        public virtual void SetControlHandle(int value)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("SetControlHandle", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetControlHandle(value);
        }
        
        /// <summary>
        ///     Returns the Handle property of the ActiveX control.
        /// </summary>
        /// <returns>The Handle property of the ActiveX control.</returns>
        public virtual int GetControlHandle()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("GetControlHandle", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetControlHandle();
        }
        
        /// <summary>
        ///     Returns the current control instance cast into a COM VARIANT.
        /// </summary>
        /// <returns>An instance of System.Object containing the current ActiveX control instance cast to a COM VARIANT.</returns>
        public virtual object AsVariant()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("AsVariant", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.AsVariant();
        }
        
        /// <summary>
        ///     Stops playing a macro. 
        /// </summary>
        public virtual void StopPlaying()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("StopPlaying", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.StopPlaying();
        }
        
        /// <summary>
        ///     Stops recording a macro.
        /// </summary>
        /// <param name="value">The value passed to the ActiveX control.</param>
        public virtual void StopRecording(string value)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("StopRecording", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.StopRecording(value);
        }
        
        /// <summary>
        ///     Starts recording a macro.
        /// </summary>
        public virtual void StartRecording()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("StartRecording", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.StartRecording();
        }
        
        /// <summary>
        ///     Starts playing back a macro.
        /// </summary>
        /// <param name="value">Name of macro to play.</param>
        public virtual void StartPlaying(string value)
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("StartPlaying", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.StartPlaying(value);
        }
        
        /// <summary>
        ///     .
        /// </summary>
        public virtual void AboutBox()
        {
            if (ocx == null) {
                throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }
        #endregion

        #region Event handlers

        /// <summary>
        ///     OnStopPlaying event multicaster.
        /// </summary>
        internal void RaiseOnOnStopPlaying(object sender, EventArgs e)
        {
            // When the delegate is null, the event is dropped silently. The same applies to the
            // other Raise methods.
            if (onStopPlaying != null) {
                onStopPlaying.Invoke(sender, e);
            }
        }

        /// <summary>
        ///     OnStartPlaying event multicaster.
        /// </summary>
        internal void RaiseOnOnStartPlaying(object sender, EventArgs e)
        {
            if (onStartPlaying != null) {
                onStartPlaying.Invoke(sender, e);
            }
        }

        /// <summary>
        ///     OnStopRecording event multicaster.
        /// </summary>
        internal void RaiseOnOnStopRecording(object sender, EventArgs e)
        {
            if (onStopRecording != null) {
                onStopRecording.Invoke(sender, e);
            }
        }

        /// <summary>
        ///     OnStartRecording event multicaster.
        /// </summary>
        internal void RaiseOnOnStartRecording(object sender, EventArgs e)
        {
            if (onStartRecording != null) {
                onStartRecording.Invoke(sender, e);
            }
        }
        #endregion

        #region Underlying ActiveX control lifetime methods

        /// <summary>
        ///     Creates the connection point between the control and the client.
        /// </summary>
        protected override void CreateSink()
        {
            // The multicaster has to exist before the connection point is created. If ocx is null
            // or creation fails, the exception is swallowed and none of the four macro events
            // fire.
            try {
                eventMulticaster = new AxRenviniaXMacroEventMulticaster(this);
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(Quadator.IRenviniaXMacroEvents));
            }
            catch (System.Exception) {
            }
            
        }
        
        /// <summary>
        ///     Detaches the connection point between the control and the client.
        /// </summary>
        protected override void DetachSink()
        {
            // If CreateSink failed, cookie is null, and the exception raised here is swallowed.
            try {
                cookie.Disconnect();
            }
            catch (System.Exception) {
            }
            
        }
        
        /// <summary>
        ///     Called when the control is initially created.
        /// </summary>
        protected override void AttachInterfaces()
        {
            // If the cast fails, ocx stays null, and every member then throws
            // InvalidActiveXStateException.
            try {
                ocx = ((Quadator.IRenviniaXMacro)(GetOcx()));
            }
            catch (System.Exception) {
            }
        }
        #endregion
    }
}
