using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// Dispatch IDs here must match the component's type library; the members marked new repeat the
/// base interface so the vtable keeps the base slots first in the same order.
/// </summary>
[ComImport]
[Guid("632F854F-6956-486A-9A35-0369889DC1DA")]
[TypeLibType(4160)]
public interface ITNB5250X : IRenviniaXCom
{
	/// <summary>
	/// Same DispId as the base Connect, so late-bound and early-bound calls reach one method.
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

	[DispId(111)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[TypeLibFunc(64)]
	bool ClassNameIs([In] [MarshalAs(UnmanagedType.BStr)] string Name);

	[DispId(-552)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[TypeLibFunc(64)]
	void AboutBox();

	/// <summary>
	/// Zero as the parent handle is the default passed when the caller gives none.
	/// </summary>
	[DispId(117)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void ShowEditor([In] int HandleParent = 0);

	[DispId(121)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[TypeLibFunc(64)]
	void CloseEditor([In] bool ApplyChanges);

	[DispId(123)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[TypeLibFunc(64)]
	void OnStartPage([In] [Out] [MarshalAs(UnmanagedType.IUnknown)] ref object myScriptingContext);

	[DispId(124)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[TypeLibFunc(64)]
	void OnEndPage();

	[return: MarshalAs(UnmanagedType.Struct)]
	[DispId(18)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	object AsVariant();

	/// <summary>
	/// Attr and Eab default to true, so the returned row carries attribute data unless the caller
	/// turns it off.
	/// </summary>
	[return: MarshalAs(UnmanagedType.BStr)]
	[DispId(302)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	string GetScreenRowEx([In] int Index, [Optional] [DefaultParameterValue(true)] bool Attr, [Optional] [DefaultParameterValue(true)] bool Eab);

	/// <summary>
	/// StartPos and EndPos default to zero; Attr and Eab default to true, as in GetScreenRowEx.
	/// </summary>
	[return: MarshalAs(UnmanagedType.BStr)]
	[DispId(303)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	string GetScreenText([Optional] [DefaultParameterValue(0)] int StartPos, [Optional] [DefaultParameterValue(0)] int EndPos, [Optional] [DefaultParameterValue(true)] bool Attr, [Optional] [DefaultParameterValue(true)] bool Eab);
}
