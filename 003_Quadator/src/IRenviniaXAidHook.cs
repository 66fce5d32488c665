/*
 * Binds to another external control's dual COM interface that mixes methods with dispatch
 * properties; the runtime implements all of them, property accessors included, as vtable slots in
 * declaration order.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

[ComImport]
[Guid("395ECB00-E962-42C2-9B65-AC2C3CBB6E74")]
[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
public interface IRenviniaXAidHook
{
	[DispId(32)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	bool ClassNameIs([In] [MarshalAs(UnmanagedType.BStr)] string Name);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(-552)]
	void AboutBox();

	[DispId(45)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void ShowEditor();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(3)]
	int GetControlHandle();

	/// <summary>
	/// MarshalAs Struct converts the returned VARIANT into a managed object whose runtime type
	/// depends on what the control stores in it.
	/// </summary>
	[DispId(8)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.Struct)]
	object AsVariant();

	[DispId(202)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void SetControlHandle([In] int Value);

	[DispId(37)]
	bool Active { get; set; }

	[DispId(39)]
	string KbdFile { get; set; }

	[DispId(41)]
	RENVINIAKbdKind KbdKind { get; set; }

	[DispId(4)]
	object Mapping5250 { get; set; }

	[DispId(5)]
	object Mapping3270 { get; set; }

	/// <summary>
	/// Set-only: the control accepts an object here but exposes no getter for it.
	/// </summary>
	[DispId(6)]
	object ProfilesControl { set; }

	[DispId(7)]
	string Profile { get; set; }

	[DispId(1)]
	int HWND { get; set; }

	[DispId(2)]
	string SubKey { get; set; }
}
