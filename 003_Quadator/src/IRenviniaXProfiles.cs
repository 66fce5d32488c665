using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// Named profiles (connections, macros, screens, transfers) kept per SubKey.
/// </summary>
[ComImport]
[Guid("578FF130-26A5-11D4-B7D1-000021482A7C")]
[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
public interface IRenviniaXProfiles
{
	[DispId(1)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	IMyStrings get_Items([In] [MarshalAs(UnmanagedType.BStr)] string SubKey);

	[DispId(-552)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void AboutBox();
}
