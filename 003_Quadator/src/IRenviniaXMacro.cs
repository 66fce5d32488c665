/*
 * Declares the dual COM interface of the macro recorder. It is linked to other components through
 * write-only properties and driven by paired start and stop methods for recording and for playing.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// Macro recorder: records what goes through the session and plays it back by name.
/// </summary>
[ComImport]
[Guid("05881960-3DF0-4D57-8244-D16125E7A41A")]
[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
public interface IRenviniaXMacro
{
	/// <summary>
	/// This comes first despite DispId 26 because on a dual interface the vtable follows
	/// declaration order, while DispIds only serve late-bound callers.
	/// </summary>
	[DispId(26)]
	string AutoStartMacro { get; set; }

	[DispId(39)]
	RENVINIAMacroState State { get; }

	[DispId(1)]
	object ProfilesControl { set; }

	[DispId(2)]
	object TelnetControl { set; }

	[DispId(3)]
	string MacroName { get; set; }

	[DispId(5)]
	string SubKey { get; set; }

	[DispId(202)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void SetControlHandle([In] int Value);

	[DispId(14)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	int GetControlHandle();

	/// <summary>
	/// UnmanagedType.Struct marshals the returned VARIANT into a .NET object.
	/// </summary>
	[DispId(18)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.Struct)] object AsVariant();

	[DispId(20)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void StopPlaying();

	/// <summary>
	/// Stopping a recording takes a string while starting one takes none; for playing it is the
	/// reverse.
	/// </summary>
	[DispId(21)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void StopRecording([In] [MarshalAs(UnmanagedType.BStr)] string Value);

	[DispId(22)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void StartRecording();

	[DispId(23)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void StartPlaying([In] [MarshalAs(UnmanagedType.BStr)] string Value);

	[DispId(-552)]
	[MethodImpl(MethodImplOptions.InternalCall)]
	void AboutBox();
}
