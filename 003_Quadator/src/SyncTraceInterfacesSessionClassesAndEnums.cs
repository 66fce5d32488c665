/*
 * Declares managed bindings for COM components that connect to a host, send keys, wait on session
 * changes, trace messages and read screen rows and fields, plus the enums their members take and
 * return. No member has a managed body: each call goes through the runtime to the registered COM
 * object, matched by the Guid on each type. The two interfaces are called by vtable slot, and
 * late-bound callers use each member's DispId. The 3270 and 5250 classes declare the same ten
 * events, which reach managed handlers through the source interface named in ComSourceInterfaces.
 * The enum constants are the numbers exchanged with the COM side, so renumbering one changes what
 * the component receives.
 */
namespace Quadator
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// With no InterfaceType attribute, the runtime treats this ComImport interface as dual and
    /// calls members by vtable slot in declaration order, after the IDispatch slots. That is why
    /// the DispIds run out of order (1, 8, 9, 10, 11, 12, -552, 3, …). Moving, inserting or
    /// deleting a member shifts every later slot and sends early-bound calls to the wrong method,
    /// even though the DispIds stay correct.
    /// </summary>
    [ComImport, Guid("1AACA550-8FC5-11D4-B80B-000021482A7C"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IRenviniaXSync
    {
        /// <summary>
        /// A bool return on a COM interface method is marshalled by default as VARIANT_BOOL, not as
        /// a 4-byte Win32 BOOL.
        /// </summary>
        [DispId(1)]
        bool IsConnected();
        /// <summary>
        /// The default of -1 is a C# optional value that the compiler copies into each calling
        /// assembly. If it changes here, callers keep passing -1 until they are recompiled.
        /// </summary>
        [DispId(8)]
        bool WaitForNewUnlock([In] int TimeOut = -1);
        [DispId(9)]
        bool WaitForNewScreen([In] int TimeOut = -1);
        [DispId(10)]
        bool WaitForScreen([In] int TimeOut = -1);
        [DispId(11)]
        bool WaitForUnlock([In] int TimeOut = -1);
        [DispId(12)]
        bool WaitForConnect([In] int TimeOut = -1);
        /// <summary>
        /// -552 is the standard OLE Automation dispatch id for AboutBox, so late-bound hosts find
        /// this member by that id.
        /// </summary>
        [DispId(-552)]
        void AboutBox();
        [DispId(3)]
        bool Wait([In] int TimeOut = -1);
        [DispId(4)]
        void SendKeys([MarshalAs(UnmanagedType.BStr), In] string Keys);
        [DispId(5)]
        bool WaitForDisconnect([In] int TimeOut = -1);
        [DispId(6)]
        bool Connect([In] int TimeOut = -1);
        [DispId(7)]
        bool Disconnect([In] int TimeOut = -1);
        [DispId(14)]
        int GetControlHandle();
        [DispId(2)]
        bool WaitFor([MarshalAs(UnmanagedType.BStr), In] string Value,[In] int TimeOut = -1);
        /// <summary>
        /// The result arrives as a VARIANT and is converted to whatever managed type matches its
        /// variant type, so callers must test the runtime type before casting.
        /// </summary>
        [DispId(0x12)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object AsVariant();
        [DispId(0x13)]
        bool WaitForStartDoc([In] int TimeOut = -1);
        [DispId(20)]
        bool WaitForEndDoc([In] int TimeOut = -1);
        [DispId(0x15)]
        bool WaitForData([In] int TimeOut = -1);
        [DispId(0xca)]
        void SetControlHandle([In] int Value);
        /// <summary>
        /// This property is write-only on the managed side because only a setter is declared.
        /// Adding a getter here would add a vtable slot and shift TraceControl and
        /// EmptyScreenDelay.
        /// </summary>
        [DispId(15)]
        object TelnetControl { set; }
        /// <summary>
        /// Returns the trace control that was set.
        /// </summary>
        [DispId(16)]
        object TraceControl { get; set; }
        /// <summary>
        /// Milliseconds a wait with a TimeOut of 0 or less waits at most.
        /// </summary>
        [DispId(17)]
        int EmptyScreenDelay { get; set; }
    }

    /// <summary>
    /// This trace interface reuses DispIds 8, 9 and 10 for members unrelated to those of IRenviniaXSync.
    /// The ids are only unique per interface.
    /// </summary>
    [ComImport, Guid("1AACA554-8FC5-11D4-B80B-000021482A7C"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IRenviniaXTrace
    {
        [DispId(1)]
        void Trace([MarshalAs(UnmanagedType.BStr), In] string Msg);
        [DispId(-552)]
        void AboutBox();
        [DispId(8)]
        int GetControlHandle();
        [DispId(9)]
        void TraceEx([In] int Kind,  [MarshalAs(UnmanagedType.BStr), In] string Msg);
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object AsVariant();
        [DispId(0xca)]
        void SetControlHandle([In] int Value);
        [DispId(0xcb)]
        void ShowTrace();
        [DispId(0xcc)]
        void HideTrace();
        /// <summary>
        /// The setter holds the last vtable slot even though its DispId is 2, so the order rule of
        /// the sync interface applies here too.
        /// </summary>
        [DispId(2)]
        object TelnetControl { set; }
    }

    /// <summary>
    /// Because the class is ComImport, `new` creates the COM object from this class Guid and does
    /// not run a managed constructor. The ComSourceInterfaces string lists source interfaces
    /// separated by nulls and ends with a double null. The runtime uses it to connect the events
    /// below to the object's connection point.
    /// </summary>
    [ComImport, Guid("B2115E9A-AA45-4FC6-9220-A4E6BF6A1F5F"), TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("Quadator.ITNBXEvents\0\0")]
    public class RENVINIA3270XClass : ITNB3270X, RENVINIA3270X, ITNBXEvents_Event
    {
        /// <summary>
        /// These virtual extern members have no body. C# accepts that only on a ComImport class,
        /// and the runtime forwards each call to the COM object through the interface that declares
        /// it.
        /// </summary>
        [DispId(1)]
        public virtual extern void Connect();
        [DispId(2)]
        public virtual extern void Disconnect();
        [DispId(13)]
        public virtual extern bool IsConnected();
        [DispId(4)]
        public virtual extern void SendKeys([In, MarshalAs(UnmanagedType.BStr)] string DataString);
        [DispId(3)]
        public virtual extern void SendAid([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(0x10)]
        public virtual extern int GetControlHandle();
        [DispId(0xca)]
        public virtual extern void SetControlHandle([In] int Value);
        /// <summary>
        /// Same-named members do not share ids across the two session classes: ClassNameIs is 0x73
        /// here and 0x6f on the 5250 class, and ShowEditor is 0x77 against 0x75. A late-bound
        /// caller must resolve ids per object.
        /// </summary>
        [DispId(0x73)]
        public virtual extern bool ClassNameIs([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-552)]
        public virtual extern void AboutBox();
        [DispId(0x77)]
        public virtual extern void ShowEditor([In] int HandleParent = 0);
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x7c)]
        public virtual extern void CloseEditor([In] bool ApplyChanges);
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x7e)]
        public virtual extern void OnStartPage([In, Out, MarshalAs(UnmanagedType.IUnknown)] ref object myScriptingContext);
        [DispId(0x22), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void OnEndPage();
        /// <summary>
        /// The compiler fills the port and both credential strings in at the call site when they
        /// are omitted. Id 0x12 here is SetSocksInfo, while on the 5250 class the same id is
        /// AsVariant.
        /// </summary>
        [DispId(0x12)]
        public virtual extern void SetSocksInfo([In] int iVersion, [In, MarshalAs(UnmanagedType.BStr)] string sHost, [In] int iPort = 0x438, [In, MarshalAs(UnmanagedType.BStr)] string sUserId = "", [In, MarshalAs(UnmanagedType.BStr)] string sPassword = "");
        [DispId(0x13)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object AsVariant();
        /// <summary>
        /// Attr and Eab default to true, so a call with only Index asks for both flags unless the
        /// caller passes false.
        /// </summary>
        [DispId(0x12e)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetScreenRowEx([In] int Index, bool Attr = true, bool Eab = true);
        [DispId(0x12f)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetScreenText(int StartPos = 0, int EndPos = 0, bool Attr = true, bool Eab = true);
        [DispId(0x130)]
        public virtual extern void PutData([In] int Row, [In] int Col, [In, MarshalAs(UnmanagedType.BStr)] string Data);
        [DispId(0x131)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetData([In] int Row, [In] int Col, [In] int Len);
        [DispId(10)]
        public virtual extern string Host { get; set; }
        [DispId(106)]
        public virtual extern int Port { get; set; }
        [DispId(8)]
        public virtual extern TNBXFields HostFields { get; }
        [DispId(9)]
        public virtual extern TNBXFields EditFields { get; }
        [DispId(11)]
        public virtual extern string ConnectionName { get; set; }
        [DispId(120)]
        public virtual extern object ProfilesControl { set; }
        [DispId(121)]
        public virtual extern string SubKey { get; set; }
        [DispId(122)]
        public virtual extern string LastErrMsg { get; }
        /// <summary>
        /// The type library exposes an indexed property. C# cannot declare a named indexed
        /// property, so its getter appears as a method that takes the row index.
        /// </summary>
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_ScreenRow([In] int Index);
        /// <summary>
        /// Adding a handler to any of these events makes the runtime attach a sink to the COM
        /// object's connection point. Removing the last handler detaches it.
        /// </summary>
        public virtual extern event ITNBXEvents_OnMessageWaitingOffEventHandler OnMessageWaitingOff;
        public virtual extern event ITNBXEvents_OnMessageWaitingOnEventHandler OnMessageWaitingOn;
        public virtual extern event ITNBXEvents_OnSendAidEventHandler OnSendAid;
        public virtual extern event ITNBXEvents_OnSystemUnLockEventHandler OnSystemUnLock;
        public virtual extern event ITNBXEvents_OnSystemLockEventHandler OnSystemLock;
        public virtual extern event ITNBXEvents_OnScreenChangeEventHandler OnScreenChange;
        public virtual extern event ITNBXEvents_OnSessionStateEventHandler OnSessionState;
        public virtual extern event ITNBXEvents_OnDisconnectEventHandler OnDisconnect;
        public virtual extern event ITNBXEvents_OnConnectionFailEventHandler OnConnectionFail;
        public virtual extern event ITNBXEvents_OnConnectEventHandler OnConnect;
    }

    /// <summary>
    /// Values come in pairs: each model has an even value and its E-suffixed form at the next odd
    /// value. For example, tt3278m4 is 4 and tt3278m4E is 5, so the low bit marks the E form.
    /// </summary>
    [Guid("F936238F-A5CD-48E6-928A-D2A5D7340815")]
    public enum RENVINIA3270XTT
    {
        tt3278m2 = 0,
        tt3278m2E = 1,
        tt3278m3 = 2,
        tt3278m3E = 3,
        tt3278m4 = 4,
        tt3278m4E = 5,
        tt3278m5 = 6,
        tt3278m5E = 7
    }

    /// <summary>
    /// The first seven members carry the same DispIds as on the 3270 class and TNBXComClass
    /// (Connect 1, Disconnect 2, IsConnected 13, SendKeys 4, SendAid 3, GetControlHandle 0x10,
    /// SetControlHandle 0xca). A late-bound call to one of those seven works on any of the three
    /// objects.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate), Guid("08E09611-5C08-4813-86D4-7A8B1C5A5F67"), ComSourceInterfaces("Quadator.ITNBXEvents\0\0")]
    public class RENVINIA5250XClass : ITNB5250X, RENVINIA5250X, ITNBXEvents_Event
    {
        [DispId(1)]
        public virtual extern void Connect();
        [DispId(2)]
        public virtual extern void Disconnect();
        [DispId(13)]
        public virtual extern bool IsConnected();
        [DispId(4)]
        public virtual extern void SendKeys([In, MarshalAs(UnmanagedType.BStr)] string DataString);
        [DispId(3)]
        public virtual extern void SendAid([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(0x10)]
        public virtual extern int GetControlHandle();
        [DispId(0xca)]
        public virtual extern void SetControlHandle([In] int Value);
        [DispId(0x6f), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern bool ClassNameIs([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [DispId(-552), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void AboutBox();
        [DispId(0x75)]
        public virtual extern void ShowEditor([In] int HandleParent = 0);
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x79)]
        public virtual extern void CloseEditor([In] bool ApplyChanges);
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x7b)]
        public virtual extern void OnStartPage([In, MarshalAs(UnmanagedType.IUnknown), Out] ref object myScriptingContext);
        [DispId(0x7c), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void OnEndPage();
        /// <summary>
        /// The id is 0x12 here but 0x13 on the 3270 class, where 0x12 belongs to SetSocksInfo.
        /// </summary>
        [DispId(0x12)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object AsVariant();
        [DispId(0x12e)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetScreenRowEx([In] int Index, bool Attr = true, bool Eab = true);
        [DispId(0x12f)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetScreenText(int StartPos = 0, int EndPos = 0, bool Attr = true, bool Eab = true);
        [DispId(10)]
        public virtual extern string Host { get; set; }
        [DispId(8)]
        public virtual extern TNBXFields HostFields { get; }
        [DispId(9)]
        public virtual extern TNBXFields EditFields { get; }
        /// <summary>
        /// Cols and Rows have getters only, so the screen size can be read but not set through this
        /// wrapper.
        /// </summary>
        [DispId(5)]
        public virtual extern int Cols { get; }
        [DispId(6)]
        public virtual extern int Rows { get; }
        [DispId(11)]
        public virtual extern string ConnectionName { get; set; }
        /// <summary>
        /// The enum crosses the COM boundary as its integer value, so the numbers in TNBXAID must
        /// match the component's.
        /// </summary>
        [DispId(12)]
        public virtual extern TNBXAID AidKey { get; set; }
        [DispId(14)]
        public virtual extern int ScreenId { get; }
        [DispId(15)]
        public virtual extern TNBXSS SessionState { get; }
        [DispId(17)]
        public virtual extern bool IsLocked { get; }
        [DispId(106)]
        public virtual extern int Port { get; set; }
        [DispId(107)]
        public virtual extern bool Debug { get; set; }
        [DispId(108)]
        public virtual extern string DebugDir { get; set; }
        [DispId(109)]
        public virtual extern string ConversionTable { get; set; }
        [DispId(110)]
        public virtual extern string Location { get; set; }
        [DispId(112)]
        public virtual extern int XLockDelay { get; set; }
        [DispId(101)]
        public virtual extern string UserId { get; set; }
        [DispId(102)]
        public virtual extern string Password { get; set; }
        [DispId(113)]
        public virtual extern string DeviceName { get; set; }
        [DispId(103)]
        public virtual extern string RandomSeed { get; }
        /// <summary>
        /// This property takes the 5250 terminal enum. The 3270 class declares no TerminalType, so
        /// RENVINIA3270XTT is not reachable through either class shown here.
        /// </summary>
        [DispId(114)]
        public virtual extern RENVINIA5250XTT TerminalType { get; set; }
        /// <summary>
        /// Several TNBXCP names share a value, so reading CodePage back returns a number that may
        /// print under a different name than the one assigned.
        /// </summary>
        [DispId(115)]
        public virtual extern TNBXCP CodePage { get; set; }
        [DispId(118)]
        public virtual extern object ProfilesControl { set; }
        [DispId(119)]
        public virtual extern string SubKey { get; set; }
        [DispId(120)]
        public virtual extern string LastErrMsg { get; }
        [DispId(122)]
        public virtual extern bool KeepAlive { get; set; }
        [DispId(19)]
        public virtual extern bool ExcludeEmptyFields { get; set; }
        [DispId(301)]
        public virtual extern bool SSL { get; set; }
        [DispId(304)]
        public virtual extern string SSLCertFile { get; set; }
        [DispId(305)]
        public virtual extern string SSLCertPassword { get; set; }
        [DispId(306)]
        public virtual extern string SSLKeyFile { get; set; }
        [DispId(307)]
        public virtual extern string SSLRootCertFile { get; set; }
        [DispId(308)]
        public virtual extern bool SSLDisplay { get; set; }
        [DispId(309)]
        public virtual extern bool SSLAcceptSelfSigned { get; set; }
        [DispId(310)]
        public virtual extern bool SSLAcceptExpired { get; set; }
        [DispId(311)]
        public virtual extern bool SSLAcceptNotYetValid { get; set; }
        [DispId(312)]
        public virtual extern bool SSLAcceptInvalid { get; set; }
        [DispId(313)]
        public virtual extern bool SSLAcceptInvalidCA { get; set; }
        [DispId(314)]
        public virtual extern bool SSLEnableDialogs { get; set; }
        [DispId(315)]
        public virtual extern TNBSSLMethod SSLMethod { get; set; }
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_ScreenRow([In] int Index);
        /// <summary>
        /// Takes a row, a column and a length, like GetData on the 3270 class, but with DispId 20
        /// instead of 0x131.
        /// </summary>
        [DispId(20)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string DisplayText([In] int Row, [In] int Col, [In] int Len);
        public virtual extern event ITNBXEvents_OnMessageWaitingOffEventHandler OnMessageWaitingOff;
        public virtual extern event ITNBXEvents_OnMessageWaitingOnEventHandler OnMessageWaitingOn;
        public virtual extern event ITNBXEvents_OnSendAidEventHandler OnSendAid;
        public virtual extern event ITNBXEvents_OnSystemUnLockEventHandler OnSystemUnLock;
        public virtual extern event ITNBXEvents_OnSystemLockEventHandler OnSystemLock;
        public virtual extern event ITNBXEvents_OnScreenChangeEventHandler OnScreenChange;
        public virtual extern event ITNBXEvents_OnSessionStateEventHandler OnSessionState;
        public virtual extern event ITNBXEvents_OnDisconnectEventHandler OnDisconnect;
        public virtual extern event ITNBXEvents_OnConnectionFailEventHandler OnConnectionFail;
        public virtual extern event ITNBXEvents_OnConnectEventHandler OnConnect;
    }

    /// <summary>
    /// Declaration order differs from value order. default(RENVINIA5250XTT), and any unassigned
    /// field of this type, is tt5211m2 (0), not the first name listed.
    /// </summary>
    [Guid("C06CECEA-BC79-4057-B3E5-46210CCBF208")]
    public enum RENVINIA5250XTT
    {
        tt3179m2 = 1,
        tt5211m2 = 0,
        tt3477mFC = 2,
        tt3180m2 = 3
    }

    /// <summary>
    /// k5250 is 0, so an unassigned field of this type reads as k5250.
    /// </summary>
    [Guid("548EA4FD-E8AF-4547-818E-0500A007E583")]
    public enum RENVINIAKbdKind
    {
        k5250 = 0,
        k3270 = 1
    }

    /// <summary>
    /// msNoMacro is 10, leaving 3 to 9 unused. Code that uses these values as array indexes or loop
    /// bounds must not assume they are contiguous.
    /// </summary>
    [Guid("7A667207-C6E2-4138-BACC-39A1E67513B6")]
    public enum RENVINIAMacroState
    {
        msStopped = 0,
        msRecording = 1,
        msPlaying = 2,
        msNoMacro = 10
    }

    /// <summary>
    /// metSSL23 is 0, so SSLMethod on a fresh managed value of this type starts as metSSL23.
    /// </summary>
    [Guid("8221957B-A656-4594-8F53-BD2EF1DA9DDA")]
    public enum TNBSSLMethod
    {
        metSSL23 = 0,
        metSSL2 = 1,
        metSSL3 = 2,
        metTLS1 = 3
    }

    /// <summary>
    /// akPF1 to akPF24 run from 5 to 28, so PFn equals n + 4; for example, akPF12 is 16. akPA1 to
    /// akPA3 follow at 29 to 31.
    /// </summary>
    [Guid("2E1AA0AC-5863-4C51-A785-FE71BB26849C")]
    public enum TNBXAID
    {
        akNoOp = 0,
        akEnter = 1,
        akClear = 2,
        akATTN = 3,
        akSysReq = 4,
        akPF1 = 5,
        akPF2 = 6,
        akPF3 = 7,
        akPF4 = 8,
        akPF5 = 9,
        akPF6 = 10,
        akPF7 = 11,
        akPF8 = 12,
        akPF9 = 13,
        akPF10 = 14,
        akPF11 = 15,
        akPF12 = 16,
        akPF13 = 17,
        akPF14 = 18,
        akPF15 = 19,
        akPF16 = 20,
        akPF17 = 21,
        akPF18 = 22,
        akPF19 = 23,
        akPF20 = 24,
        akPF21 = 25,
        akPF22 = 26,
        akPF23 = 27,
        akPF24 = 28,
        akPA1 = 29,
        akPA2 = 30,
        akPA3 = 31,
        akReset = 32,
        akPgUp = 33,
        akPgDown = 34,
        akPgLeft = 35,
        akPgRight = 36,
        akPrint = 37,
        akHelp = 38,
        akRecordBackSpace = 39
    }

    /// <summary>
    /// Many names share one value. For example, cpAustralia, cpCanada, cpNetherlands, cpPortugal
    /// and cpUnitedStates are all 0x25, and cpAustria equals cpGermany at 0x111. Enum.ToString and
    /// Enum.GetName on a shared value may return any of its names, so compare values, not strings.
    /// </summary>
    [Guid("D3877192-365F-4C8A-86AA-CBFEB3FF0989")]
    public enum TNBXCP
    {
        cpDefault = 0,
        cpAustralia = 0x25,
        cpAustria = 0x111,
        cpAustria2 = 0x475,
        cpBelgium = 500,
        cpBelgium2 = 0x47c,
        cpCanada = 0x25,
        cpCanada2 = 0x417,
        cpCanada3 = 0x410,
        cpCzechRepublic = 0xb9f,
        cpDenmark = 0x115,
        cpDenmark2 = 0x476,
        cpFinland = 0x116,
        cpFinland2 = 0x477,
        cpFrance = 0x129,
        cpFrance2 = 0x47b,
        cpGermany = 0x111,
        cpGermany2 = 0x475,
        cpGreece = 0x1a7,
        cpGreece2 = 0x36b,
        cpIceland = 0x367,
        cpIceland2 = 0x47d,
        cpInternational = 850,
        cpItaly = 280,
        cpItaly2 = 0x478,
        cpLatinAmerica = 0x11c,
        cpLatinAmerica2 = 0x479,
        cpNetherlands = 0x25,
        cpNorway = 0x115,
        cpNorway2 = 0x476,
        cpPoland = 0xba2,
        cpPortugal = 0x25,
        cpRussian = 0xba3,
        cpSpain = 0x11c,
        cpSpain2 = 0x479,
        cpSweden = 0x116,
        cpSweden2 = 0x477,
        cpSwitzerlandFrench = 500,
        cpSwitzerlandGerman = 0x47c,
        cpUnitedKingdom = 0x11d,
        cpUnitedKindom2 = 0x47a,
        cpUnitedStates2 = 0x417,
        cpUnitedStates3 = 0x474,
        cpUnitedStates = 0x25
    }

    /// <summary>
    /// Unlike the session classes, this class names no source interface, so it raises no events.
    /// Its Connect takes no timeout and returns nothing, unlike Connect on IRenviniaXSync.
    /// </summary>
    [ComImport, Guid("198F1F04-F543-4D50-B24B-9ABF79B87CDF"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class TNBXComClass : IRenviniaXCom, TNBXCom
    {
        [DispId(1)]
        public virtual extern void Connect();
        [DispId(2)]
        public virtual extern void Disconnect();
        [DispId(13)]
        public virtual extern bool IsConnected();
        [DispId(4)]
        public virtual extern void SendKeys([In, MarshalAs(UnmanagedType.BStr)] string DataString);
        [DispId(3)]
        public virtual extern void SendAid([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(0x10)]
        public virtual extern int GetControlHandle();
        [DispId(0xca)]
        public virtual extern void SetControlHandle([In] int Value);
    }

    [Guid("9CC6DC95-5378-40A8-AFA8-A0AFFBC8F4BD"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComImport]
    public class TNBXFieldsClass : ITNBXFields, TNBXFields
    {
        [DispId(4)]
        public virtual extern void Lock();
        /// <summary>
        /// DispId 0 is the standard default-member id, so late-bound callers can index the
        /// collection directly. Index is passed as a VARIANT, and the COM object alone decides how
        /// to read it.
        /// </summary>
        [DispId(0)]
        public virtual extern TNBXField get_Items([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// Count has a getter only. CursorPos has both a getter and a setter.
        /// </summary>
        [DispId(1)]
        public virtual extern int Count { get; }
        [DispId(2)]
        public virtual extern int CursorPos { get; set; }
    }

    /// <summary>
    /// ssNoSession is 0, the value of an unassigned TNBXSS.
    /// </summary>
    [Guid("ECCA979A-4448-4656-BBA8-CE83E12568D1")]
    public enum TNBXSS
    {
        ssNoSession = 0,
        ssSscpLu = 1,
        ssLuLu = 2
    }
}
