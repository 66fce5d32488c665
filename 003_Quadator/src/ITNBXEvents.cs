/*
 * Dispatch-only event interface with ten parameterless events, each reaching the sink through
 * IDispatch by its DispId: 1 to 8 for connection, state, screen, lock and aid events, and 201 and
 * 202 for the message-waiting pair.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

[ComImport]
[TypeLibType(TypeLibTypeFlags.FDispatchable)]
[Guid("D82B4569-F4DF-4972-B484-1566958BC1DA")]
[InterfaceType(2)]
public interface ITNBXEvents
{
	/// <summary>
	/// PreserveSig stops the runtime from turning a returned HRESULT into an exception.
	/// </summary>
	[DispId(1)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnConnect();

	[DispId(2)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnConnectionFail();

	[PreserveSig]
	[DispId(3)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnDisconnect();

	[DispId(4)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnSessionState();

	[PreserveSig]
	[DispId(5)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnScreenChange();

	[DispId(6)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnSystemLock();

	[DispId(7)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnSystemUnLock();

	[DispId(8)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnSendAid();

	/// <summary>
	/// DispIds 201 and 202 break the sequence; a sink must answer to exactly these numbers or these
	/// two events never reach it.
	/// </summary>
	[PreserveSig]
	[DispId(201)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnMessageWaitingOn();

	[PreserveSig]
	[DispId(202)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnMessageWaitingOff();
}
