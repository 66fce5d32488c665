/*
 * Widens IRenviniaXCom into a full session interface covering connection and SSL settings, screen
 * reading, field collections, and editor and page hooks. The runtime does not lay out inherited
 * members in a COM vtable, so the seven base members are redeclared with new, in the base order
 * and with the base DispIds, before this interface's own members. Every call goes through these
 * slots in declaration order, so inserting or moving a member shifts each slot after it.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

[ComImport]
[Guid("632F854F-6956-486A-9A35-0369889DC1DA")]
[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
public interface ITNB5250X : IRenviniaXCom
{
	/// <summary>
	/// Redeclared base member; its DispId and position must stay identical to IRenviniaXCom's.
	/// </summary>
	[DispId(1)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	new void Connect();

	[DispId(2)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	new void Disconnect();

	[DispId(13)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	new bool IsConnected();

	[DispId(4)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	new void SendKeys([In] [MarshalAs(UnmanagedType.BStr)] string DataString);

	[DispId(3)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	new void SendAid([In] [MarshalAs(UnmanagedType.BStr)] string Value);

	[DispId(16)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	new int GetControlHandle();

	[DispId(202)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	new void SetControlHandle([In] int Value);

	/// <summary>
	/// FHidden members stay callable and only drop out of type-library browsing.
	/// </summary>
	[DispId(111)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[TypeLibFunc(TypeLibFuncFlags.FHidden)]
	bool ClassNameIs([In] [MarshalAs(UnmanagedType.BStr)] string Name);

	[DispId(-552)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[TypeLibFunc(TypeLibFuncFlags.FHidden)]
	void AboutBox();

	/// <summary>
	/// HandleParent defaults to 0 when a caller leaves it out.
	/// </summary>
	[DispId(117)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void ShowEditor([In] int HandleParent = 0);

	[DispId(121)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[TypeLibFunc(TypeLibFuncFlags.FHidden)]
	void CloseEditor([In] bool ApplyChanges);

	/// <summary>
	/// The context is marshalled as IUnknown in both directions, so the control may replace the
	/// caller's reference.
	/// </summary>
	[DispId(123)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[TypeLibFunc(TypeLibFuncFlags.FHidden)]
	void OnStartPage([In] [Out] [MarshalAs(UnmanagedType.IUnknown)] ref object myScriptingContext);

	[DispId(124)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[TypeLibFunc(TypeLibFuncFlags.FHidden)]
	void OnEndPage();

	/// <summary>
	/// Returns the control's VARIANT converted to a managed object.
	/// </summary>
	[return: MarshalAs(UnmanagedType.Struct)]
	[DispId(18)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	object AsVariant();

	/// <summary>
	/// Attr and Eab default to true through Optional and DefaultParameterValue, so
	/// GetScreenRowEx(2) sends row 2 with Attr and Eab both true.
	/// </summary>
	[return: MarshalAs(UnmanagedType.BStr)]
	[DispId(302)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	string GetScreenRowEx([In] int Index, [Optional] [DefaultParameterValue(true)] bool Attr, [Optional] [DefaultParameterValue(true)] bool Eab);

	/// <summary>
	/// All four parameters are optional: GetScreenText() sends StartPos 0, EndPos 0, Attr true and
	/// Eab true, and what a 0 to 0 range returns is decided by the control.
	/// </summary>
	[return: MarshalAs(UnmanagedType.BStr)]
	[DispId(303)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	string GetScreenText([Optional] [DefaultParameterValue(0)] int StartPos, [Optional] [DefaultParameterValue(0)] int EndPos, [Optional] [DefaultParameterValue(true)] bool Attr, [Optional] [DefaultParameterValue(true)] bool Eab);

	[DispId(10)]
	string Host { get; set; }

	/// <summary>
	/// Read-only; returns a TNBXFields collection object supplied by the control.
	/// </summary>
	[DispId(8)]
	TNBXFields HostFields { get; }

	[DispId(9)]
	TNBXFields EditFields { get; }

	[DispId(5)]
	int Cols { get; }

	[DispId(6)]
	int Rows { get; }

	[DispId(11)]
	string ConnectionName { get; set; }

	[DispId(12)]
	TNBXAID AidKey { get; set; }

	[DispId(14)]
	int ScreenId { get; }

	[DispId(15)]
	TNBXSS SessionState { get; }

	[DispId(17)]
	bool IsLocked { get; }

	[DispId(106)]
	int Port { get; set; }

	[DispId(107)]
	bool Debug { get; set; }

	[DispId(108)]
	string DebugDir { get; set; }

	[DispId(109)]
	string ConversionTable { get; set; }

	[DispId(110)]
	string Location { get; set; }

	[DispId(112)]
	int XLockDelay { get; set; }

	[DispId(101)]
	string UserId { get; set; }

	[DispId(102)]
	string Password { get; set; }

	[DispId(113)]
	string DeviceName { get; set; }

	/// <summary>
	/// Get-only, unlike UserId and Password next to it.
	/// </summary>
	[DispId(103)]
	string RandomSeed { get; }

	[DispId(114)]
	RENVINIA5250XTT TerminalType { get; set; }

	[DispId(115)]
	TNBXCP CodePage { get; set; }

	/// <summary>
	/// Set-only, as on IRenviniaXAidHook.
	/// </summary>
	[DispId(118)]
	object ProfilesControl { set; }

	[DispId(119)]
	string SubKey { get; set; }

	[DispId(120)]
	string LastErrMsg { get; }

	[DispId(122)]
	bool KeepAlive { get; set; }

	[DispId(19)]
	bool ExcludeEmptyFields { get; set; }

	[DispId(301)]
	bool SSL { get; set; }

	[DispId(304)]
	string SSLCertFile { get; set; }

	[DispId(305)]
	string SSLCertPassword { get; set; }

	[DispId(306)]
	string SSLKeyFile { get; set; }

	[DispId(307)]
	string SSLRootCertFile { get; set; }

	[DispId(308)]
	bool SSLDisplay { get; set; }

	[DispId(309)]
	bool SSLAcceptSelfSigned { get; set; }

	[DispId(310)]
	bool SSLAcceptExpired { get; set; }

	[DispId(311)]
	bool SSLAcceptNotYetValid { get; set; }

	[DispId(312)]
	bool SSLAcceptInvalid { get; set; }

	[DispId(313)]
	bool SSLAcceptInvalidCA { get; set; }

	[DispId(314)]
	bool SSLEnableDialogs { get; set; }

	[DispId(315)]
	TNBSSLMethod SSLMethod { get; set; }

	/// <summary>
	/// Declared as a plain method, so callers pass the row index as an argument rather than using
	/// an indexed property.
	/// </summary>
	[return: MarshalAs(UnmanagedType.BStr)]
	[DispId(7)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	string get_ScreenRow([In] int Index);

	/// <summary>
	/// Reads Len characters from Row and Col; the wrapper passes -1 for all three to get the whole
	/// screen.
	/// </summary>
	[return: MarshalAs(UnmanagedType.BStr)]
	[DispId(20)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	string DisplayText([In] int Row, [In] int Col, [In] int Len);
}
