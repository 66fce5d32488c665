/*
 * Declares the dual COM interface of the emulator screen. .NET calls it through the vtable, so the
 * member order must match the component's, while the DispIds serve only late-bound callers.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// The emulator screen: draws the session linked through TelnetControl and sends what is typed.
/// </summary>
[ComImport]
[Guid("1A345570-1459-41D3-8B06-5643992DB22E")]
[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
public interface IRenviniaXEmulator
{
	/// <summary>
	/// Write-only: a linked control can be handed in but never read back through this interface.
	/// </summary>
	[DispId(1)]
	object ProfilesControl { set; }

	[DispId(2)]
	object TelnetControl { set; }

	[DispId(3)]
	object AidHookControl { set; }

	[DispId(4)]
	bool EnableSelection { get; set; }

	[DispId(10)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void Copy();

	[DispId(11)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void Paste();

	[DispId(12)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void PrintScreen();

	[DispId(13)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void ShowEditor();

	/// <summary>
	/// -552 is the standard about-box DispId.
	/// </summary>
	[DispId(-552)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void AboutBox();
}
