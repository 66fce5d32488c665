/*
 * Binds to a second dual COM interface with the same six member names as IRenvinia3287X, but with
 * another vtable order and several other DispIds (Connect is 1 here, 32 there), so neither can
 * stand in for the other.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

[ComImport]
[Guid("3D6AC502-43D6-44D3-A299-A1CAADF8D708")]
[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
public interface IRenvinia3812X
{
	[DispId(1)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void Connect();

	[DispId(2)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void Disconnect();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(3)]
	void ShowPrinterEditor();

	/// <summary>
	/// -552 is the standard OLE About-box DispId, the same on both interfaces.
	/// </summary>
	[DispId(-552)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void AboutBox();

	[DispId(16)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	int GetControlHandle();

	[DispId(202)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void SetControlHandle([In] int Value);
}
