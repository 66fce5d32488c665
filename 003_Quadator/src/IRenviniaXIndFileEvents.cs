/*
 * Declares the file-transfer event interface that the component calls and the .NET events over it.
 * Subscribing to an IRenviniaXIndFileEvents_Event event makes the provider advise a new sink
 * helper, and the helper's matching method runs the handler when the component fires that DispId.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// File-transfer events; dispatch-only, bound by DispId.
/// </summary>
[ComImport]
[TypeLibType(TypeLibTypeFlags.FDispatchable)]
[Guid("CACEA8D2-C251-4534-BB7A-2F1BF789F6D8")]
[InterfaceType(2)]
public interface IRenviniaXIndFileEvents
{
	/// <summary>
	/// PreserveSig stops the runtime from rewriting the signature around an HRESULT, and DispId 1
	/// is the number the component invokes through IDispatch.
	/// </summary>
	[DispId(1)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnAborting();

	[DispId(2)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnComplete();

	[DispId(3)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnRunning();

	[DispId(4)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnUpdateLength();
}

/// <summary>
/// .NET events over IRenviniaXIndFileEvents; adding a handler advises a sink through IRenviniaXIndFileEvents_EventProvider.
/// </summary>
[ComEventInterface(typeof(IRenviniaXIndFileEvents), typeof(IRenviniaXIndFileEvents_EventProvider))]
[ComVisible(false)]
public interface IRenviniaXIndFileEvents_Event
{
	/// <summary>
	/// Each add creates and advises its own helper, and all four events share the provider's single
	/// connection point until the last helper is removed.
	/// </summary>
	event IRenviniaXIndFileEvents_OnAbortingEventHandler OnAborting;
	event IRenviniaXIndFileEvents_OnCompleteEventHandler OnComplete;
	event IRenviniaXIndFileEvents_OnRunningEventHandler OnRunning;
	event IRenviniaXIndFileEvents_OnUpdateLengthEventHandler OnUpdateLength;
}

/// <summary>
/// The four delegates take no arguments and return nothing, matching the void, parameterless
/// callbacks above.
/// </summary>
[ComVisible(false)]
public delegate void IRenviniaXIndFileEvents_OnAbortingEventHandler();

[ComVisible(false)]
public delegate void IRenviniaXIndFileEvents_OnCompleteEventHandler();

[ComVisible(false)]
public delegate void IRenviniaXIndFileEvents_OnRunningEventHandler();

[ComVisible(false)]
public delegate void IRenviniaXIndFileEvents_OnUpdateLengthEventHandler();
