/*
 * Describes the events an external control raises, as a dispatch-only interface: InterfaceType(2)
 * routes each call through IDispatch by DispId, so member order is free but the DispIds must match
 * the source.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Quadator;

[ComImport]
[TypeLibType(TypeLibTypeFlags.FDispatchable)]
[Guid("EFC58431-5D20-4A64-B4C7-C3159D8E0B84")]
[InterfaceType(2)]
public interface IRenvinia3287XEvents
{
	/// <summary>
	/// PreserveSig stops the runtime from turning a returned HRESULT into an exception; all six
	/// events here take no arguments.
	/// </summary>
	[DispId(1)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	[PreserveSig]
	void OnStartDocument();

	[DispId(2)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnEndDocument();

	[DispId(3)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	[PreserveSig]
	void OnDataAvailable();

	[DispId(4)]
	[PreserveSig]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	void OnConnect();

	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	[PreserveSig]
	[DispId(5)]
	void OnConnectionFail();

	[DispId(6)]
	[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
	[PreserveSig]
	void OnDisconnect();
}
