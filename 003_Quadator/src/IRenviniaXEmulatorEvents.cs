/*
 * Declares the emulator's outgoing event interface and the .NET events over it. The component
 * calls these methods by DispId on an IRenviniaXEmulatorEvents_SinkHelper. Subscribing through
 * IRenviniaXEmulatorEvents_Event goes to the event provider, which advises one helper per handler
 * and forwards each callback to that helper's delegate.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// Emulator screen events; dispatch-only, bound by DispId.
/// </summary>
[ComImport]
[TypeLibType(TypeLibTypeFlags.FDispatchable)]
[Guid("1A34557A-1459-41D3-8B06-5643992DB22E")]
[InterfaceType(2)]
public interface IRenviniaXEmulatorEvents
{
	/// <summary>
	/// Because the interface is dispatch-only, the component reaches this method through IDispatch
	/// with DispId 1, so the number, not the declaration order, must match the component's event
	/// table.
	/// </summary>
	[DispId(1)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnCursorPos();

	[DispId(2)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnInsertModeChange();

	[DispId(3)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnInputInhibitChange();

	[DispId(4)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnDblClick();

	[DispId(5)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnClick();
}

/// <summary>
/// .NET events over IRenviniaXEmulatorEvents; adding a handler advises a sink through IRenviniaXEmulatorEvents_EventProvider.
/// </summary>
[ComEventInterface(typeof(IRenviniaXEmulatorEvents), typeof(IRenviniaXEmulatorEvents_EventProvider))]
[ComVisible(false)]
public interface IRenviniaXEmulatorEvents_Event
{
	/// <summary>
	/// These events hold no handlers themselves. Each add and remove runs the provider's matching
	/// method, and all five events share one connection and one helper list.
	/// </summary>
	event IRenviniaXEmulatorEvents_OnCursorPosEventHandler OnCursorPos;
	event IRenviniaXEmulatorEvents_OnInsertModeChangeEventHandler OnInsertModeChange;
	event IRenviniaXEmulatorEvents_OnInputInhibitChangeEventHandler OnInputInhibitChange;
	event IRenviniaXEmulatorEvents_OnDblClickEventHandler OnDblClick;
	event IRenviniaXEmulatorEvents_OnClickEventHandler OnClick;
}

/// <summary>
/// Every emulator event delegate takes no arguments and returns nothing, so a handler learns only
/// which event fired.
/// </summary>
[ComVisible(false)]
public delegate void IRenviniaXEmulatorEvents_OnCursorPosEventHandler();

[ComVisible(false)]
public delegate void IRenviniaXEmulatorEvents_OnInsertModeChangeEventHandler();

[ComVisible(false)]
public delegate void IRenviniaXEmulatorEvents_OnInputInhibitChangeEventHandler();

[ComVisible(false)]
public delegate void IRenviniaXEmulatorEvents_OnDblClickEventHandler();

[ComVisible(false)]
public delegate void IRenviniaXEmulatorEvents_OnClickEventHandler();
