/*
 * Binds to an external control's dual COM interface; the runtime supplies every body and calls it
 * by vtable slot in declaration order, so moving a member misroutes calls.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

[ComImport]
[Guid("56FD6008-6CE7-4E86-B400-9046E232A1A4")]
[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
public interface IRenvinia3287X
{
	[DispId(18)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void ShowPrinterEditor();

	/// <summary>
	/// -552 is the standard OLE DispId for an About box; FHidden only hides it from type-library
	/// browsers.
	/// </summary>
	[DispId(-552)]
	[TypeLibFunc(TypeLibFuncFlags.FHidden)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void AboutBox();

	[DispId(32)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void Connect();

	[DispId(33)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void Disconnect();

	[DispId(34)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	int GetControlHandle();

	[DispId(202)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void SetControlHandle([In] int Value);
}
