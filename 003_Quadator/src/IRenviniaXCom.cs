/*
 * Base dual COM interface of ITNB5250X, which redeclares these seven members first so they keep
 * the same vtable slots and DispIds there.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
[Guid("D20A1667-6726-46FF-8757-6653113EAC2F")]
[ComImport]
public interface IRenviniaXCom
{
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(1)]
	void Connect();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(2)]
	void Disconnect();

	[DispId(13)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	bool IsConnected();

	/// <summary>
	/// Both string arguments cross as BSTRs; DispIds 4 and 3 run against declaration order, which
	/// matters only to late-bound callers, while early-bound calls go by position.
	/// </summary>
	[DispId(4)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void SendKeys([In][MarshalAs(UnmanagedType.BStr)] string DataString);

	[DispId(3)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void SendAid([In][MarshalAs(UnmanagedType.BStr)] string Value);

	[DispId(16)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	int GetControlHandle();

	[DispId(202)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void SetControlHandle([In] int Value);
}
