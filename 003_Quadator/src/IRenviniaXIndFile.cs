/*
 * Declares the dual COM interface for file transfer. Send and Receive take no arguments and return
 * nothing, and vtable calls require the member order to match the component's.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// File transfer over the session linked through TelnetControl.
/// </summary>
[ComImport]
[Guid("CACEA8D0-C251-4534-BB7A-2F1BF789F6D8")]
[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
public interface IRenviniaXIndFile
{
	[DispId(1)]
	object ProfilesControl { set; }

	[DispId(2)]
	object TelnetControl { set; }

	[DispId(10)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void Send();

	[DispId(11)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void Receive();

	/// <summary>
	/// -552 is the standard about-box DispId.
	/// </summary>
	[DispId(-552)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void AboutBox();
}
