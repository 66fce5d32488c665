/*
 * Declares the dual COM interface of the status bar. It is linked to a session and an emulator
 * through write-only properties and exposes its visibility, its font and a control handle.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// Status bar of a session and its emulator: connection state, lock and cursor position.
/// </summary>
[ComImport]
[Guid("DC68E120-8DD1-464C-B763-38BE09ED9422")]
[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
public interface IRenviniaXStatusBar
{
	[DispId(4)]
	bool Visible { get; set; }

	/// <summary>
	/// The font is read through this getter and written through let_Font; both use the standard
	/// font DispId, -512.
	/// </summary>
	[DispId(-512)]
	stdole.IFontDisp Font { get; }

	[DispId(-512)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void let_Font([In] stdole.IFontDisp Value);

	[DispId(1)]
	object TelnetControl { set; }

	[DispId(2)]
	object EmulatorControl { set; }

	/// <summary>
	/// SetControlHandle and GetControlHandle act as a put and get pair under separate DispIds, 202
	/// and 3.
	/// </summary>
	[DispId(202)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void SetControlHandle([In] int Value);

	[DispId(3)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	int GetControlHandle();

	[DispId(8)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.Struct)] object AsVariant();

	[DispId(32)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	bool ClassNameIs([In] [MarshalAs(UnmanagedType.BStr)] string Name);

	[DispId(-552)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void AboutBox();
}
