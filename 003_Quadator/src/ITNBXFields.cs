using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// Exposes only Lock; its DispId of 4 must match the component.
/// </summary>
[ComImport]
[TypeLibType(4160)]
[Guid("197163D0-18F7-4081-BD8F-3C9788D29A9C")]
public interface ITNBXFields
{
	[DispId(4)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void Lock();
}
