using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// One field of the host screen. Row and Col count from 1; Pos is the offset of the field's
/// first character on the screen. Setting Data marks the field modified.
/// </summary>
[ComImport]
[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
[Guid("6A0C1B52-3E44-4F0B-9C1D-2B7E5D8A4F31")]
public interface ITNBXField
{
	[DispId(0)]
	string Data { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }

	[DispId(1)]
	int Row { get; }

	[DispId(2)]
	int Col { get; }

	[DispId(3)]
	int Pos { get; }

	[DispId(4)]
	int Len { get; }

	[DispId(5)]
	bool Editable { get; }

	/// <summary>
	/// False for a non-display field, such as a password.
	/// </summary>
	[DispId(6)]
	bool Visible { get; }

	[DispId(7)]
	bool Reverse { get; }

	/// <summary>
	/// An OLE colour.
	/// </summary>
	[DispId(8)]
	int Color { get; }
}
