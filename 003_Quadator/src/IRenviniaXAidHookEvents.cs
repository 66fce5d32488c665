/*
 * Dispatch-only event interface whose single event passes a BSTR and, through PreserveSig, hands
 * its bool result straight back to the raising control.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

[Guid("39B4DCD3-5A69-4741-B15B-48CC1FE10A92")]
[TypeLibType(TypeLibTypeFlags.FDispatchable)]
[ComImport]
[InterfaceType(2)]
public interface IRenviniaXAidHookEvents
{
	[DispId(14)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	[PreserveSig]
	bool OnAidKey([In] [MarshalAs(UnmanagedType.BStr)] string Value);
}
