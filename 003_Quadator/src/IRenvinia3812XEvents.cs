/*
 * Dispatch-only event interface: calls arrive through IDispatch by DispId, so these numbers, not
 * the order of the members, decide which method runs.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

[TypeLibType(TypeLibTypeFlags.FDispatchable)]
[InterfaceType(2)]
[ComImport]
[Guid("85428718-6786-4F87-9432-F9B4B9EB8016")]
public interface IRenvinia3812XEvents
{
	/// <summary>
	/// Same six events as IRenvinia3287XEvents under other DispIds, for example OnConnect is 1 here
	/// but 4 there, so a sink built for one interface would route the other's events to the wrong
	/// methods.
	/// </summary>
	[DispId(1)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	[PreserveSig]
	void OnConnect();

	[DispId(2)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnDisconnect();

	[DispId(3)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	[PreserveSig]
	void OnConnectionFail();

	[DispId(4)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnStartDocument();

	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	[PreserveSig]
	[DispId(5)]
	void OnEndDocument();

	[DispId(6)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	[PreserveSig]
	void OnDataAvailable();
}
