/*
 * Declares the macro recorder's outgoing event interface and its .NET events. The component fires
 * the four callbacks by DispId on a sink helper. IRenviniaXMacroEvents_Event routes each
 * subscription through IRenviniaXMacroEvents_EventProvider, which creates and advises that helper.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// Macro recorder events; dispatch-only, bound by DispId.
/// </summary>
[ComImport]
[TypeLibType(TypeLibTypeFlags.FDispatchable)]
[Guid("42E9690C-B8A1-463C-83E8-E4821CF899CF")]
[InterfaceType(2)]
public interface IRenviniaXMacroEvents
{
	/// <summary>
	/// Dispatch-only, so only DispId 1 ties this callback to the component. Reordering these
	/// members changes nothing, but renumbering breaks the binding.
	/// </summary>
	[DispId(1)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnStopPlaying();

	[DispId(2)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnStartPlaying();

	[DispId(3)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnStopRecording();

	[DispId(4)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnStartRecording();
}

/// <summary>
/// .NET events over IRenviniaXMacroEvents; adding a handler advises a sink through IRenviniaXMacroEvents_EventProvider.
/// </summary>
[ComEventInterface(typeof(IRenviniaXMacroEvents), typeof(IRenviniaXMacroEvents_EventProvider))]
[ComVisible(false)]
public interface IRenviniaXMacroEvents_Event
{
	/// <summary>
	/// Handlers are not stored here. Each add and remove goes to the provider, which keeps each one
	/// in its own sink helper.
	/// </summary>
	event IRenviniaXMacroEvents_OnStopPlayingEventHandler OnStopPlaying;
	event IRenviniaXMacroEvents_OnStartPlayingEventHandler OnStartPlaying;
	event IRenviniaXMacroEvents_OnStopRecordingEventHandler OnStopRecording;
	event IRenviniaXMacroEvents_OnStartRecordingEventHandler OnStartRecording;
}

/// <summary>
/// Parameterless like the callback it wraps, so a handler learns only which event fired.
/// </summary>
[ComVisible(false)]
public delegate void IRenviniaXMacroEvents_OnStopPlayingEventHandler();

[ComVisible(false)]
public delegate void IRenviniaXMacroEvents_OnStartPlayingEventHandler();

[ComVisible(false)]
public delegate void IRenviniaXMacroEvents_OnStopRecordingEventHandler();

[ComVisible(false)]
public delegate void IRenviniaXMacroEvents_OnStartRecordingEventHandler();
