/*
 * Connects .NET event handlers to COM connection points for three event interfaces, with one
 * provider class for each interface. Each provider wraps a connection-point container. On the
 * first add for any of its events, it looks up the connection point for its interface GUID and
 * creates a list of sink helpers. Every add makes a new helper, advises it and stores the returned
 * cookie with the handler. Every remove unadvises the first matching helper, and when the last
 * helper of any event goes, the connection point is released and both fields are set back to null
 * so a later add starts over. All add and remove calls take a lock on the provider instance, so
 * they run one at a time.
 */
#pragma warning disable 1591

using System;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Threading;

namespace Quadator
{
	internal sealed partial class IRenviniaXIndFileEvents_EventProvider : IRenviniaXIndFileEvents_Event, IDisposable
	{
		/// <summary>
		/// Set once by the constructor and read only by Init to find the connection point. It is
		/// not released anywhere in this class.
		/// </summary>
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one helper per add call, for every event of this interface. It is null until the
		/// first add and becomes null again after the last remove.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null before the first add and again after the last remove. The add methods check for
		/// that null to decide that Init must run first.
		/// </summary>
		private UCOMIConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Runs only with the lock held and only while m_ConnectionPoint is null. If
		/// FindConnectionPoint throws, neither field is assigned, so the next add tries again.
		/// Replacing the list is sound because a null connection point means every earlier helper
		/// was already unadvised.
		/// </summary>
		private void Init()
		{
			UCOMIConnectionPoint pCP;
			Guid iid = typeof(IRenviniaXIndFileEvents).GUID;
			m_ConnectionPointContainer.FindConnectionPoint(ref iid, out pCP);
			m_ConnectionPoint = pCP;
			m_aEventSinkHelpers = new ArrayList();
		}

		public void add_OnAborting(IRenviniaXIndFileEvents_OnAbortingEventHandler value)
		{
			// Locks the provider instance itself. Any outside code that locks the same object also
			// waits on these subscription changes.
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IRenviniaXIndFileEvents_SinkHelper helper = new IRenviniaXIndFileEvents_SinkHelper();
				int pdwCookie;
				// Advise happens before the helper is added to the list, so if it throws, the list
				// gains nothing. The cookie stored next is what remove passes to Unadvise later.
				m_ConnectionPoint.Advise(helper, out pdwCookie);
				helper.m_dwCookie = pdwCookie;
				helper.m_OnAbortingDelegate = value;
				// Adding the same handler twice creates two helpers and two advises, and each
				// remove call takes away only one of them.
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void remove_OnAborting(IRenviniaXIndFileEvents_OnAbortingEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				// count is read before RemoveAt, and the loop breaks right after a match, so the
				// index shift never matters. Only the first matching helper is removed. The list
				// holds helpers for every event of this interface, not just this one.
				int count = m_aEventSinkHelpers?.Count ?? 0;
				// Before any add, or after the last remove, the list is null and count is 0, so
				// the loop never runs. Removing a handler that was never added also changes
				// nothing.
				for (int i = 0; i < count; i++)
				{
					IRenviniaXIndFileEvents_SinkHelper helper = (IRenviniaXIndFileEvents_SinkHelper)m_aEventSinkHelpers[i];
					// Helpers created for other events have null in this slot and are skipped. A
					// helper added with a null handler never matches here.
					if ((helper.m_OnAbortingDelegate != null) && helper.m_OnAbortingDelegate.Equals(value))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// count is taken before the removal, so count > 1 means others are still
						// subscribed and the connection point must stay.
						if (count > 1)
						{
							break;
						}
						// Reached only when count was 1, which means this helper was the last one
						// in the list for any event. Example: with a single OnAborting helper,
						// count is 1, so the helper is unadvised, the connection point is released
						// and both fields become null, and the next add calls Init again.
						Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_OnAborting, except the handler goes into the helper's OnComplete slot.
		/// Helpers for different events share one list.
		/// </summary>
		public void add_OnComplete(IRenviniaXIndFileEvents_OnCompleteEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IRenviniaXIndFileEvents_SinkHelper helper = new IRenviniaXIndFileEvents_SinkHelper();
				int pdwCookie;
				m_ConnectionPoint.Advise(helper, out pdwCookie);
				helper.m_dwCookie = pdwCookie;
				helper.m_OnCompleteDelegate = value;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Matches by delegate equality, so a separately created delegate with the same target and
		/// method also removes the helper.
		/// </summary>
		public void remove_OnComplete(IRenviniaXIndFileEvents_OnCompleteEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				int count = m_aEventSinkHelpers?.Count ?? 0;
				for (int i = 0; i < count; i++)
				{
					IRenviniaXIndFileEvents_SinkHelper helper = (IRenviniaXIndFileEvents_SinkHelper)m_aEventSinkHelpers[i];
					if ((helper.m_OnCompleteDelegate != null) && helper.m_OnCompleteDelegate.Equals(value))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// Example: the list holds one OnComplete helper and one OnRunning helper.
						// Removing the OnComplete handler sees count 2, unadvises that helper and
						// stops, so the connection stays open for OnRunning.
						if (count > 1)
						{
							break;
						}
						Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same pattern again, storing the handler in the helper's OnRunning slot.
		/// </summary>
		public void add_OnRunning(IRenviniaXIndFileEvents_OnRunningEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IRenviniaXIndFileEvents_SinkHelper helper = new IRenviniaXIndFileEvents_SinkHelper();
				int pdwCookie;
				m_ConnectionPoint.Advise(helper, out pdwCookie);
				helper.m_dwCookie = pdwCookie;
				helper.m_OnRunningDelegate = value;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Only helpers whose OnRunning handler equals value can match. The connection is released
		/// only when the list held just that one helper.
		/// </summary>
		public void remove_OnRunning(IRenviniaXIndFileEvents_OnRunningEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				int count = m_aEventSinkHelpers?.Count ?? 0;
				for (int i = 0; i < count; i++)
				{
					IRenviniaXIndFileEvents_SinkHelper helper = (IRenviniaXIndFileEvents_SinkHelper)m_aEventSinkHelpers[i];
					if ((helper.m_OnRunningDelegate != null) && helper.m_OnRunningDelegate.Equals(value))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count > 1)
						{
							break;
						}
						Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same pattern again, storing the handler in the helper's OnUpdateLength slot.
		/// </summary>
		public void add_OnUpdateLength(IRenviniaXIndFileEvents_OnUpdateLengthEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IRenviniaXIndFileEvents_SinkHelper helper = new IRenviniaXIndFileEvents_SinkHelper();
				int pdwCookie;
				m_ConnectionPoint.Advise(helper, out pdwCookie);
				helper.m_dwCookie = pdwCookie;
				helper.m_OnUpdateLengthDelegate = value;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Uses the same shared list and release rule as the other remove methods of this class.
		/// </summary>
		public void remove_OnUpdateLength(IRenviniaXIndFileEvents_OnUpdateLengthEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				int count = m_aEventSinkHelpers?.Count ?? 0;
				for (int i = 0; i < count; i++)
				{
					IRenviniaXIndFileEvents_SinkHelper helper = (IRenviniaXIndFileEvents_SinkHelper)m_aEventSinkHelpers[i];
					if ((helper.m_OnUpdateLengthDelegate != null) && helper.m_OnUpdateLengthDelegate.Equals(value))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count > 1)
						{
							break;
						}
						Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Only stores the container; no connection point is looked up until the first add. The
		/// cast throws InvalidCastException if the object does not implement the container
		/// interface.
		/// </summary>
		public IRenviniaXIndFileEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
		}

		/// <summary>
		/// MethodInfo.Invoke dispatches virtually, so this call runs the instance's own Finalize
		/// override if the class has one, and Object's empty Finalize otherwise. SuppressFinalize
		/// then stops the garbage collector from running it a second time.
		/// </summary>
		public void Dispose()
		{
			typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}

	internal sealed partial class IRenviniaXEmulatorEvents_EventProvider : IRenviniaXEmulatorEvents_Event, IDisposable
	{
		/// <summary>
		/// Set once by the constructor and used only by Init.
		/// </summary>
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One list shared by the five emulator events, with one helper per add call.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// A null value here triggers Init on the next add, for whichever emulator event is added.
		/// </summary>
		private UCOMIConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Finds the connection point for the emulator events interface GUID. Like the file-events
		/// Init, it runs only while the connection point is null.
		/// </summary>
		private void Init()
		{
			UCOMIConnectionPoint pCP;
			Guid iid = typeof(IRenviniaXEmulatorEvents).GUID;
			m_ConnectionPointContainer.FindConnectionPoint(ref iid, out pCP);
			m_ConnectionPoint = pCP;
			m_aEventSinkHelpers = new ArrayList();
		}

		public void add_OnCursorPos(IRenviniaXEmulatorEvents_OnCursorPosEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IRenviniaXEmulatorEvents_SinkHelper helper = new IRenviniaXEmulatorEvents_SinkHelper();
				int pdwCookie;
				// If Advise throws, the helper is never listed, so remove cannot reach an entry
				// that lacks a cookie.
				m_ConnectionPoint.Advise(helper, out pdwCookie);
				helper.m_dwCookie = pdwCookie;
				helper.m_OnCursorPosDelegate = value;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void remove_OnCursorPos(IRenviniaXEmulatorEvents_OnCursorPosEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				// One list is shared by all five emulator events, so count includes helpers for any of
				// them. Removing the last cursor handler keeps the connection while, say, a click
				// handler remains.
				int count = m_aEventSinkHelpers?.Count ?? 0;
				for (int i = 0; i < count; i++)
				{
					IRenviniaXEmulatorEvents_SinkHelper helper = (IRenviniaXEmulatorEvents_SinkHelper)m_aEventSinkHelpers[i];
					if ((helper.m_OnCursorPosDelegate != null) && helper.m_OnCursorPosDelegate.Equals(value))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count > 1)
						{
							break;
						}
						Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same add steps as add_OnCursorPos, storing the handler in the helper's insert-mode slot.
		/// </summary>
		public void add_OnInsertModeChange(IRenviniaXEmulatorEvents_OnInsertModeChangeEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IRenviniaXEmulatorEvents_SinkHelper helper = new IRenviniaXEmulatorEvents_SinkHelper();
				int pdwCookie;
				m_ConnectionPoint.Advise(helper, out pdwCookie);
				helper.m_dwCookie = pdwCookie;
				helper.m_OnInsertModeChangeDelegate = value;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Only the first helper whose insert-mode handler equals value is removed and unadvised.
		/// </summary>
		public void remove_OnInsertModeChange(IRenviniaXEmulatorEvents_OnInsertModeChangeEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				int count = m_aEventSinkHelpers?.Count ?? 0;
				for (int i = 0; i < count; i++)
				{
					IRenviniaXEmulatorEvents_SinkHelper helper = (IRenviniaXEmulatorEvents_SinkHelper)m_aEventSinkHelpers[i];
					if ((helper.m_OnInsertModeChangeDelegate != null) && helper.m_OnInsertModeChangeDelegate.Equals(value))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count > 1)
						{
							break;
						}
						Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same add steps, storing the handler in the helper's input-inhibit slot.
		/// </summary>
		public void add_OnInputInhibitChange(IRenviniaXEmulatorEvents_OnInputInhibitChangeEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IRenviniaXEmulatorEvents_SinkHelper helper = new IRenviniaXEmulatorEvents_SinkHelper();
				int pdwCookie;
				m_ConnectionPoint.Advise(helper, out pdwCookie);
				helper.m_dwCookie = pdwCookie;
				helper.m_OnInputInhibitChangeDelegate = value;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The connection point is released only when this helper was the last one in the shared
		/// list.
		/// </summary>
		public void remove_OnInputInhibitChange(IRenviniaXEmulatorEvents_OnInputInhibitChangeEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				int count = m_aEventSinkHelpers?.Count ?? 0;
				for (int i = 0; i < count; i++)
				{
					IRenviniaXEmulatorEvents_SinkHelper helper = (IRenviniaXEmulatorEvents_SinkHelper)m_aEventSinkHelpers[i];
					if ((helper.m_OnInputInhibitChangeDelegate != null) && helper.m_OnInputInhibitChangeDelegate.Equals(value))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count > 1)
						{
							break;
						}
						Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same add steps, storing the handler in the helper's double-click slot.
		/// </summary>
		public void add_OnDblClick(IRenviniaXEmulatorEvents_OnDblClickEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IRenviniaXEmulatorEvents_SinkHelper helper = new IRenviniaXEmulatorEvents_SinkHelper();
				int pdwCookie;
				m_ConnectionPoint.Advise(helper, out pdwCookie);
				helper.m_dwCookie = pdwCookie;
				helper.m_OnDblClickDelegate = value;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Example: with one double-click helper and one cursor helper listed, count is 2, so the
		/// double-click helper is unadvised and the connection stays.
		/// </summary>
		public void remove_OnDblClick(IRenviniaXEmulatorEvents_OnDblClickEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				int count = m_aEventSinkHelpers?.Count ?? 0;
				for (int i = 0; i < count; i++)
				{
					IRenviniaXEmulatorEvents_SinkHelper helper = (IRenviniaXEmulatorEvents_SinkHelper)m_aEventSinkHelpers[i];
					if ((helper.m_OnDblClickDelegate != null) && helper.m_OnDblClickDelegate.Equals(value))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count > 1)
						{
							break;
						}
						Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same add steps, storing the handler in the helper's click slot.
		/// </summary>
		public void add_OnClick(IRenviniaXEmulatorEvents_OnClickEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IRenviniaXEmulatorEvents_SinkHelper helper = new IRenviniaXEmulatorEvents_SinkHelper();
				int pdwCookie;
				m_ConnectionPoint.Advise(helper, out pdwCookie);
				helper.m_dwCookie = pdwCookie;
				helper.m_OnClickDelegate = value;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removing a handler that is not in the list, or calling this before any add, leaves
		/// everything unchanged.
		/// </summary>
		public void remove_OnClick(IRenviniaXEmulatorEvents_OnClickEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				int count = m_aEventSinkHelpers?.Count ?? 0;
				for (int i = 0; i < count; i++)
				{
					IRenviniaXEmulatorEvents_SinkHelper helper = (IRenviniaXEmulatorEvents_SinkHelper)m_aEventSinkHelpers[i];
					if ((helper.m_OnClickDelegate != null) && helper.m_OnClickDelegate.Equals(value))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count > 1)
						{
							break;
						}
						Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Only stores the container; the first add makes the connection.
		/// </summary>
		public IRenviniaXEmulatorEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
		}

		/// <summary>
		/// Runs the instance's Finalize through reflection, then suppresses the collector's own run
		/// of it.
		/// </summary>
		public void Dispose()
		{
			typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}

	internal sealed partial class IRenviniaXAidHookEvents_EventProvider : IRenviniaXAidHookEvents_Event, IDisposable
	{
		/// <summary>
		/// Set once by the constructor and used only by Init.
		/// </summary>
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds OnAidKey helpers only, because this interface has one event.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null until the first add and again after the last OnAidKey handler is removed.
		/// </summary>
		private UCOMIConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Finds the connection point for the aid-hook events interface GUID and starts an empty
		/// helper list.
		/// </summary>
		private void Init()
		{
			UCOMIConnectionPoint pCP;
			Guid iid = typeof(IRenviniaXAidHookEvents).GUID;
			m_ConnectionPointContainer.FindConnectionPoint(ref iid, out pCP);
			m_ConnectionPoint = pCP;
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Each call advises a new helper even when the same handler is already present, so
		/// duplicates need matching removes.
		/// </summary>
		public void add_OnAidKey(IRenviniaXAidHookEvents_OnAidKeyEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				IRenviniaXAidHookEvents_SinkHelper helper = new IRenviniaXAidHookEvents_SinkHelper();
				int pdwCookie;
				m_ConnectionPoint.Advise(helper, out pdwCookie);
				helper.m_dwCookie = pdwCookie;
				helper.m_OnAidKeyDelegate = value;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// With a single event, count is exactly the number of OnAidKey helpers.
		/// </summary>
		public void remove_OnAidKey(IRenviniaXAidHookEvents_OnAidKeyEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				int count = m_aEventSinkHelpers?.Count ?? 0;
				for (int i = 0; i < count; i++)
				{
					IRenviniaXAidHookEvents_SinkHelper helper = (IRenviniaXAidHookEvents_SinkHelper)m_aEventSinkHelpers[i];
					if ((helper.m_OnAidKeyDelegate != null) && helper.m_OnAidKeyDelegate.Equals(value))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// Since this interface has only OnAidKey, count above 1 means another
						// OnAidKey handler is still subscribed.
						if (count > 1)
						{
							break;
						}
						Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						break;
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Only stores the container; the first add makes the connection.
		/// </summary>
		public IRenviniaXAidHookEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
		}

		/// <summary>
		/// Same reflective Finalize call and SuppressFinalize as the other two providers.
		/// </summary>
		public void Dispose()
		{
			typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
}
