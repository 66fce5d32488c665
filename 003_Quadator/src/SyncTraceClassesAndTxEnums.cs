/*
 * Binds two COM classes, a sync object and a trace object, to managed types. Creating either with
 * new activates the registered COM class named by its Guid, and the runtime routes every call on
 * it to the COM object, since no managed code runs. The sync class exposes connect, disconnect and
 * wait operations that report success as a bool, plus key sending. The trace class takes messages
 * through Trace and TraceEx and has ShowTrace and HideTrace calls. The enums that follow carry
 * explicit numbers, which are the values exchanged with the COM side.
 */
namespace Quadator
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.Expando;

    /// <summary>
    /// ComImport with this Guid makes new perform COM activation for that class id, so construction
    /// throws a COMException if the class is not registered on the machine. ClassInterfaceType.None
    /// means no class interface is generated, and clients reach the members through the implemented
    /// interfaces.
    /// </summary>
    [Guid("1AACA552-8FC5-11D4-B80B-000021482A7C"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class RenviniaXSyncClass : IRenviniaXSync, RenviniaXSync
    {
        /// <summary>
        /// Each member is extern with InternalCall and Runtime, so it has no body here and the
        /// runtime forwards the call to the COM object. The DispId must keep matching the number
        /// the component uses for this member, or late-bound calls reach the wrong one.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsConnected();
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool WaitForNewUnlock([In] int TimeOut = -1);
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool WaitForNewScreen([In] int TimeOut = -1);
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool WaitForScreen([In] int TimeOut = -1);
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool WaitForUnlock([In] int TimeOut = -1);
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool WaitForConnect([In] int TimeOut = -1);
        /// <summary>
        /// -552 is the standard OLE dispatch id for an about box, which is why it is negative and
        /// is shared with the trace class.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Wait([In] int TimeOut = -1);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SendKeys([In, MarshalAs(UnmanagedType.BStr)] string Keys);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool WaitForDisconnect([In] int TimeOut = -1);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Connect([In] int TimeOut = -1);
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Disconnect([In] int TimeOut = -1);
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetControlHandle();
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool WaitFor([In, MarshalAs(UnmanagedType.BStr)] string Value, [In] int TimeOut = -1);
        /// <summary>
        /// The Struct return marshaling hands the result back as a VARIANT, which is unpacked into
        /// an object of the matching managed type.
        /// </summary>
        [DispId(18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object AsVariant();
        [DispId(19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool WaitForStartDoc([In] int TimeOut = -1);
        [DispId(20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool WaitForEndDoc([In] int TimeOut = -1);
        /// <summary>
        /// 0x15 is 21, continuing the numbering after WaitForEndDoc at 20.
        /// </summary>
        [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool WaitForData([In] int TimeOut = -1);
        /// <summary>
        /// 0xca is 202, the same dispatch number SetControlHandle has in the trace class.
        /// </summary>
        [DispId(0xca), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetControlHandle([In] int Value);
        /// <summary>
        /// Set-only, so managed code can assign the object but can never read it back through this
        /// member.
        /// </summary>
        [DispId(15)]
        public virtual extern object TelnetControl { set; }
        [DispId(16)]
        public virtual extern object TraceControl { get; set; }
        [DispId(17)]
        public virtual extern int EmptyScreenDelay { get; set; }
    }

    /// <summary>
    /// Activated the same way as the sync class, through its own Guid.
    /// </summary>
    [Guid("1AACA556-8FC5-11D4-B80B-000021482A7C"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class RenviniaXTraceClass : IRenviniaXTrace, RenviniaXTrace
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Trace([In, MarshalAs(UnmanagedType.BStr)] string Msg);
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetControlHandle();
        /// <summary>
        /// Kind is a plain int, so nothing on the managed side limits its range before it reaches
        /// the component.
        /// </summary>
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void TraceEx([In] int Kind, [In, MarshalAs(UnmanagedType.BStr)] string Msg);
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object AsVariant();
        [DispId(0xca), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetControlHandle([In] int Value);
        /// <summary>
        /// 0xcb and 0xcc are 203 and 204, following SetControlHandle at 202.
        /// </summary>
        [DispId(0xcb), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ShowTrace();
        [DispId(0xcc), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void HideTrace();
        [DispId(2)]
        public virtual extern object TelnetControl { set; }
    }
    /// <summary>
    /// Each enum carries its own Guid and explicit values. These numbers are what crosses to the
    /// COM side, so reordering or renumbering members changes what the component receives. The
    /// member with value 0 is what an unassigned field of the enum type holds.
    /// </summary>
    [Guid("B7D47E01-C63D-4F68-AF45-6567D14BA53A")]
    public enum TxAlignment
    {
        taLeftJustify = 0,
        taRightJustify = 1,
        taCenter = 2
    }
    [Guid("5B9190D4-DBD3-4106-8C36-1CCBA4016743")]
    public enum TxAttachMode
    {
        amDirect = 0,
        amAssociate = 1
    }
    [Guid("05647F88-5D8A-49F4-AEB9-C71E7A6481D3")]
    public enum TxBiDiMode
    {
        bdLeftToRight = 0,
        bdRightToLeft = 1,
        bdRightToLeftNoAlign = 2,
        bdRightToLeftReadingOnly = 3
    }
    [Guid("0D978272-448D-4D88-B4DB-A66435067ABF")]
    public enum TxDragMode
    {
        dmManual = 0,
        dmAutomatic = 1
    }
    [Guid("A8CC8C3E-424C-480D-A987-A20570791A38")]
    public enum TxFtDirection
    {
        ftSend = 0,
        ftReceive = 1
    }
    [Guid("6265310A-4756-404C-9B58-025A4A4A5E4F")]
    public enum TxFtMode
    {
        ftCut = 0,
        ftDft = 1
    }
    /// <summary>
    /// Only 0 to 2 are named; casting any other int to this type compiles but matches no member.
    /// </summary>
    [Guid("020142FA-FBD9-4F08-AF6F-F530C9D2D5FF")]
    public enum TxHostKind
    {
        hVM = 0,
        hTSO = 1,
        hCics = 2
    }
    [Guid("5FE91305-E512-4ED6-9ED2-6A31AD3AA084")]
    public enum TxMouseButton
    {
        mbLeft = 0,
        mbRight = 1,
        mbMiddle = 2
    }
    [Guid("81BE2D67-7A10-436C-9A65-0D706F057B5E")]
    public enum TxRecordFmt
    {
        rfDefault = 0,
        rfFixed = 1,
        rfVariable = 2,
        rfUndefined = 3
    }
    [Guid("570B83E5-8372-4A64-BD46-14F4B333E04D")]
    public enum TxRulerType
    {
        ruNone = 0,
        ruCrosshair = 1,
        ruVertical = 2,
        ruHorizontal = 3
    }
    [Guid("6BA72DF7-B435-416B-8ED5-114B98B8B982")]
    public enum TxScreenStyle
    {
        spStandard = 0,
        spWindows = 1,
        spWhite = 2
    }
    [Guid("16371393-76B3-4329-B700-F0BE72B52125")]
    public enum TxRenviniaHotSpotViewAs
    {
        hsNone = 0,
        hsPlain = 1,
        hsLink = 2,
        hsButton = 3
    }
    /// <summary>
    /// uDefault is 0, so a default-initialized value of this type selects it.
    /// </summary>
    [Guid("E66EC1A8-722E-49EF-803B-04BE48C760CD")]
    public enum TxUnits
    {
        uDefault = 0,
        uTracks = 1,
        uCylinders = 2,
        uAvBlock = 3
    }
}
