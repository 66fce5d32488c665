using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// Exposes only Lock; its DispId of 4 must match the component.
/// </summary>
[ComImport]
[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
[Guid("197163D0-18F7-4081-BD8F-3C9788D29A9C")]
public interface ITNBXFields
{
	[DispId(4)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void Lock();

	/// <summary>
	/// Takes a field number counted from 0, or a position written "R&lt;row&gt;C&lt;col&gt;".
	/// </summary>
	[DispId(0)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	TNBXField get_Items([In] [MarshalAs(UnmanagedType.Struct)] object Index);

	[DispId(1)]
	int Count { get; }

	[DispId(2)]
	int CursorPos { get; set; }
}
