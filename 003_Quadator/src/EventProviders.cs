/*
 * Completes several event-provider classes in two ways. First, it adds explicit implementations of
 * the .NET event interfaces, each of which only forwards an add or remove to the matching add_ or
 * remove_ method. Second, it adds ReleaseConnectionPoint to three of the providers. That method
 * shares two fields with those add_ and remove_ methods: m_ConnectionPoint and the
 * m_aEventSinkHelpers list, whose helpers keep the cookie each Advise returned. Release unadvises
 * every cookie still listed, then releases the point, then clears both fields.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;

namespace Quadator
{
	// The providers written with add_ and remove_ methods take their events through these explicit
	// implementations.

	internal sealed partial class ITNBXEvents_EventProvider
	{
		/// <summary>
		/// Writing events.OnConnect += handler on the interface reaches add_OnConnect through here;
		/// -= reaches remove_OnConnect.
		/// </summary>
		event ITNBXEvents_OnConnectEventHandler ITNBXEvents_Event.OnConnect { add { add_OnConnect(value); } remove { remove_OnConnect(value); } }
		event ITNBXEvents_OnConnectionFailEventHandler ITNBXEvents_Event.OnConnectionFail { add { add_OnConnectionFail(value); } remove { remove_OnConnectionFail(value); } }
		event ITNBXEvents_OnDisconnectEventHandler ITNBXEvents_Event.OnDisconnect { add { add_OnDisconnect(value); } remove { remove_OnDisconnect(value); } }
		event ITNBXEvents_OnSessionStateEventHandler ITNBXEvents_Event.OnSessionState { add { add_OnSessionState(value); } remove { remove_OnSessionState(value); } }
		event ITNBXEvents_OnScreenChangeEventHandler ITNBXEvents_Event.OnScreenChange { add { add_OnScreenChange(value); } remove { remove_OnScreenChange(value); } }
		event ITNBXEvents_OnSystemLockEventHandler ITNBXEvents_Event.OnSystemLock { add { add_OnSystemLock(value); } remove { remove_OnSystemLock(value); } }
		event ITNBXEvents_OnSystemUnLockEventHandler ITNBXEvents_Event.OnSystemUnLock { add { add_OnSystemUnLock(value); } remove { remove_OnSystemUnLock(value); } }
		event ITNBXEvents_OnSendAidEventHandler ITNBXEvents_Event.OnSendAid { add { add_OnSendAid(value); } remove { remove_OnSendAid(value); } }
		event ITNBXEvents_OnMessageWaitingOnEventHandler ITNBXEvents_Event.OnMessageWaitingOn { add { add_OnMessageWaitingOn(value); } remove { remove_OnMessageWaitingOn(value); } }
		event ITNBXEvents_OnMessageWaitingOffEventHandler ITNBXEvents_Event.OnMessageWaitingOff { add { add_OnMessageWaitingOff(value); } remove { remove_OnMessageWaitingOff(value); } }
	}

	internal sealed partial class IRenviniaXIndFileEvents_EventProvider
	{
		/// <summary>
		/// The same forwarding, applied to the indicator file events.
		/// </summary>
		event IRenviniaXIndFileEvents_OnAbortingEventHandler IRenviniaXIndFileEvents_Event.OnAborting { add { add_OnAborting(value); } remove { remove_OnAborting(value); } }
		event IRenviniaXIndFileEvents_OnCompleteEventHandler IRenviniaXIndFileEvents_Event.OnComplete { add { add_OnComplete(value); } remove { remove_OnComplete(value); } }
		event IRenviniaXIndFileEvents_OnRunningEventHandler IRenviniaXIndFileEvents_Event.OnRunning { add { add_OnRunning(value); } remove { remove_OnRunning(value); } }
		event IRenviniaXIndFileEvents_OnUpdateLengthEventHandler IRenviniaXIndFileEvents_Event.OnUpdateLength { add { add_OnUpdateLength(value); } remove { remove_OnUpdateLength(value); } }
	}

	internal sealed partial class IRenviniaXEmulatorEvents_EventProvider
	{
		/// <summary>
		/// The same forwarding, applied to the emulator window events.
		/// </summary>
		event IRenviniaXEmulatorEvents_OnCursorPosEventHandler IRenviniaXEmulatorEvents_Event.OnCursorPos { add { add_OnCursorPos(value); } remove { remove_OnCursorPos(value); } }
		event IRenviniaXEmulatorEvents_OnInsertModeChangeEventHandler IRenviniaXEmulatorEvents_Event.OnInsertModeChange { add { add_OnInsertModeChange(value); } remove { remove_OnInsertModeChange(value); } }
		event IRenviniaXEmulatorEvents_OnInputInhibitChangeEventHandler IRenviniaXEmulatorEvents_Event.OnInputInhibitChange { add { add_OnInputInhibitChange(value); } remove { remove_OnInputInhibitChange(value); } }
		event IRenviniaXEmulatorEvents_OnDblClickEventHandler IRenviniaXEmulatorEvents_Event.OnDblClick { add { add_OnDblClick(value); } remove { remove_OnDblClick(value); } }
		event IRenviniaXEmulatorEvents_OnClickEventHandler IRenviniaXEmulatorEvents_Event.OnClick { add { add_OnClick(value); } remove { remove_OnClick(value); } }
	}

	internal sealed partial class IRenviniaXAidHookEvents_EventProvider
	{
		/// <summary>
		/// The same forwarding, applied to the AID hook's single event.
		/// </summary>
		event IRenviniaXAidHookEvents_OnAidKeyEventHandler IRenviniaXAidHookEvents_Event.OnAidKey { add { add_OnAidKey(value); } remove { remove_OnAidKey(value); } }
	}

	internal sealed partial class IRenvinia3287XEvents_EventProvider
	{
		/// <summary>
		/// The same forwarding, applied to the 3287 events.
		/// </summary>
		event IRenvinia3287XEvents_OnStartDocumentEventHandler IRenvinia3287XEvents_Event.OnStartDocument { add { add_OnStartDocument(value); } remove { remove_OnStartDocument(value); } }
		event IRenvinia3287XEvents_OnEndDocumentEventHandler IRenvinia3287XEvents_Event.OnEndDocument { add { add_OnEndDocument(value); } remove { remove_OnEndDocument(value); } }
		event IRenvinia3287XEvents_OnDataAvailableEventHandler IRenvinia3287XEvents_Event.OnDataAvailable { add { add_OnDataAvailable(value); } remove { remove_OnDataAvailable(value); } }
		event IRenvinia3287XEvents_OnConnectEventHandler IRenvinia3287XEvents_Event.OnConnect { add { add_OnConnect(value); } remove { remove_OnConnect(value); } }
		event IRenvinia3287XEvents_OnConnectionFailEventHandler IRenvinia3287XEvents_Event.OnConnectionFail { add { add_OnConnectionFail(value); } remove { remove_OnConnectionFail(value); } }
		event IRenvinia3287XEvents_OnDisconnectEventHandler IRenvinia3287XEvents_Event.OnDisconnect { add { add_OnDisconnect(value); } remove { remove_OnDisconnect(value); } }
	}

	internal sealed partial class ITNBXEvents_EventProvider
	{
		/// <summary>
		/// Called by Dispose: unadvises every sink still held and releases the connection point.
		/// </summary>
		void ReleaseConnectionPoint()
		{
			// Locking on the provider serialises release with any other code that locks on the
			// same object.
			lock (this)
			{
				// A provider with no connection point, or one already released, has nothing to
				// undo, so a second release returns here.
				if (m_ConnectionPoint == null)
					return;
				try
				{
					// Each cookie is the value the point returned from Advise for that helper's
					// sink.
					foreach (ITNBXEvents_SinkHelper helper in m_aEventSinkHelpers)
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					// Marshal.ReleaseComObject throws ArgumentException when the point is not a
					// COM object, and the catch below absorbs that.
					Marshal.ReleaseComObject(m_ConnectionPoint);
				}
				catch (Exception)
				{
				}
				// The fields are cleared whether or not the steps above failed, so the null check
				// stops any later release.
				m_ConnectionPoint = null;
				m_aEventSinkHelpers = null;
			}
		}
	}

	internal sealed partial class IRenvinia3812XEvents_EventProvider
	{
		/// <summary>
		/// Called by Dispose: unadvises every sink still held and releases the connection point.
		/// </summary>
		void ReleaseConnectionPoint()
		{
			// Follows the same steps as the ITNBXEvents provider above.
			lock (this)
			{
				if (m_ConnectionPoint == null)
					return;
				try
				{
					// Each list entry is cast to this provider's own helper type; an entry of
					// another type would throw InvalidCastException, which the catch absorbs.
					foreach (IRenvinia3812XEvents_SinkHelper helper in m_aEventSinkHelpers)
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					Marshal.ReleaseComObject(m_ConnectionPoint);
				}
				catch (Exception)
				{
				}
				// The fields are cleared even after a failure, so a repeated release returns at
				// the null check.
				m_ConnectionPoint = null;
				m_aEventSinkHelpers = null;
			}
		}
	}

	internal sealed partial class IRenviniaXMacroEvents_EventProvider
	{
		/// <summary>
		/// Called by Dispose: unadvises every sink still held and releases the connection point.
		/// </summary>
		void ReleaseConnectionPoint()
		{
			// Follows the same steps as the providers above.
			lock (this)
			{
				if (m_ConnectionPoint == null)
					return;
				try
				{
					// The foreach casts each entry to the macro events' own helper type.
					foreach (IRenviniaXMacroEvents_SinkHelper helper in m_aEventSinkHelpers)
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					Marshal.ReleaseComObject(m_ConnectionPoint);
				}
				catch (Exception)
				{
				}
				// After this point the provider holds no connection point and no helper list.
				m_ConnectionPoint = null;
				m_aEventSinkHelpers = null;
			}
		}
	}
}
