/*
 * Connects .NET delegates to a COM connection-point event source for the ITNBXEvents interface,
 * across ten events including message-waiting, system lock, screen change, session state and
 * connect or disconnect. The constructor stores the connection point container. The first handler
 * added for any event looks up the ITNBXEvents connection point and creates a helper list that all
 * ten events then share. Each add builds a sink helper holding one delegate, advises it on the
 * connection point and keeps its cookie. Each remove finds the first helper holding an equal
 * delegate, unadvises it, and releases the connection point when the list becomes empty. All adds
 * and removes serialize on a lock taken on the instance itself.
 */
namespace Quadator


{
    using System;
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Threading;
    
    internal sealed partial class ITNBXEvents_EventProvider : ITNBXEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor and only read afterwards. It lets Init look up the
        /// connection point again after the last handler has been removed.
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Sink helpers currently advised, in the order they were added. It is null before the
        /// first add and again after the last remove, so the remove methods treat null as an empty
        /// list.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Non-null exactly while helpers may be advised. The add methods test this field, not the
        /// list, to decide whether Init must run first.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the connection point for the ITNBXEvents interface, and starts a fresh helper
        /// list. It runs on the first add and again on any add after the last handler was removed.
        /// </summary>
        private void Init()
        {
            UCOMIConnectionPoint connectionPoint;
            // The interface's GUID is copied into a local because FindConnectionPoint takes it by
            // ref.
            Guid iid = typeof(ITNBXEvents).GUID;
            // The connection point comes back through an out parameter and is stored only after
            // the call returns. If the lookup throws, both fields keep their earlier values.
            m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            // Callers reach Init only while m_ConnectionPoint is null. At that point no helper is
            // advised, so replacing the list drops nothing that still needs an Unadvise.
            m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// Adding the same delegate twice advises two separate helpers, so the handler is
        /// registered twice and takes two removes to detach.
        /// </summary>
        public void add_OnMessageWaitingOff(ITNBXEvents_OnMessageWaitingOffEventHandler value)
        {
            // Monitor.Enter sits before the try, so Exit in the finally runs only if the lock was
            // actually acquired. Locking on this means outside code that locks the same instance
            // contends with these calls.
            Monitor.Enter(this);
            try
            {
                // Lazy setup. Nothing touches the COM source until a handler is first added, and
                // after a full release the next add starts over.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                ITNBXEvents_SinkHelper tmp = new ITNBXEvents_SinkHelper();
				int dwCookie;
				// Each handler gets its own Advise call and its own cookie. If Advise throws, the
				// helper is never added to the list, but the connection point found by Init is
				// kept.
				m_ConnectionPoint.Advise(tmp, out dwCookie);
                // The cookie is the only key Unadvise accepts, so it must be stored on the helper
                // that was advised with it.
                tmp.m_dwCookie = dwCookie;
                tmp.m_OnMessageWaitingOffDelegate = value;
                // Adding to the list only after a successful Advise keeps every listed helper
                // matched to a live advise.
                m_aEventSinkHelpers.Add(tmp);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removing a delegate that was never added, or removing when no handler exists, matches
        /// nothing and changes nothing.
        /// </summary>
        public void remove_OnMessageWaitingOff(ITNBXEvents_OnMessageWaitingOffEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                // A null list counts as zero, so the loop is skipped before Init has run or after
                // the last handler was removed.
                int tmpHelperSize = m_aEventSinkHelpers?.Count ?? 0;
                
                for (int i = 0; i < tmpHelperSize; i++)
                {
                    ITNBXEvents_SinkHelper tmpHelper = (ITNBXEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Helpers created for other events leave this field unset, and the null check
                    // skips them. Delegate.Equals compares target and method, so a new delegate
                    // for the same method on the same object still matches.
                    if (tmpHelper.m_OnMessageWaitingOffDelegate != null && tmpHelper.m_OnMessageWaitingOffDelegate.Equals(value))
                    {
                        // The helper leaves the list before Unadvise is called. The loop stops
                        // right after, so the shifted indexes are never read.
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                        // tmpHelperSize was read before RemoveAt, so a value of 1 means the list
                        // is now empty. For example, with helpers [A, B], removing A sees 2 and
                        // keeps the connection point; removing B next sees 1 and releases it.
                        if (tmpHelperSize == 1)
                        {
                            // This releases the runtime wrapper for the connection point. Nulling
                            // both fields afterwards is what makes the next add call Init again.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Only the first matching helper is removed, so a delegate added twice
                        // needs two removes.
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
        /// Same steps as the other add methods; only the delegate field set on the new helper
        /// differs.
        /// </summary>
        public void add_OnMessageWaitingOn(ITNBXEvents_OnMessageWaitingOnEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                ITNBXEvents_SinkHelper tmp = new ITNBXEvents_SinkHelper();
				int dwCookie;
				// The connection point here is the one every event shares, so an advise made for
				// this event adds to the same list that other events' removes search.
				m_ConnectionPoint.Advise(tmp, out dwCookie);
                tmp.m_dwCookie = dwCookie;
                tmp.m_OnMessageWaitingOnDelegate = value;
                m_aEventSinkHelpers.Add(tmp);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// A helper created by a different event's add never matches here, because this event's
        /// delegate field is the one compared.
        /// </summary>
        public void remove_OnMessageWaitingOn(ITNBXEvents_OnMessageWaitingOnEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                int tmpHelperSize = m_aEventSinkHelpers?.Count ?? 0;
                
                for (int i = 0; i < tmpHelperSize; i++)
                {
                    ITNBXEvents_SinkHelper tmpHelper = (ITNBXEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Matches only a helper whose OnMessageWaitingOn delegate equals value.
                    if (tmpHelper.m_OnMessageWaitingOnDelegate != null && tmpHelper.m_OnMessageWaitingOnDelegate.Equals(value))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                        if (tmpHelperSize == 1)
                        {
                            // This release happens when the last remaining helper goes, whichever
                            // event that helper belonged to.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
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
        /// Same pattern as the other add methods, with the OnSendAid delegate stored on the helper.
        /// </summary>
        public void add_OnSendAid(ITNBXEvents_OnSendAidEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                ITNBXEvents_SinkHelper tmp = new ITNBXEvents_SinkHelper();
				int dwCookie;
				// The lock is held across the COM Advise call, so a slow source delays every other
				// add or remove on this instance.
				m_ConnectionPoint.Advise(tmp, out dwCookie);
                tmp.m_dwCookie = dwCookie;
                tmp.m_OnSendAidDelegate = value;
                m_aEventSinkHelpers.Add(tmp);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        public void remove_OnSendAid(ITNBXEvents_OnSendAidEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                int tmpHelperSize = m_aEventSinkHelpers?.Count ?? 0;
                
                for (int i = 0; i < tmpHelperSize; i++)
                {
                    ITNBXEvents_SinkHelper tmpHelper = (ITNBXEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Equality, not reference identity, decides the match, as in the other remove
                    // methods.
                    if (tmpHelper.m_OnSendAidDelegate != null && tmpHelper.m_OnSendAidDelegate.Equals(value))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                        if (tmpHelperSize == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // With the list nulled, a later remove for any event finds a count of
                            // zero.
                            m_aEventSinkHelpers = null;
                        }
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
        /// Stores the OnSystemUnLock handler. The lookup in Init runs only if no helper is
        /// currently advised.
        /// </summary>
        public void add_OnSystemUnLock(ITNBXEvents_OnSystemUnLockEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                ITNBXEvents_SinkHelper tmp = new ITNBXEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(tmp, out dwCookie);
                tmp.m_dwCookie = dwCookie;
                // Only this field is set, so the helper's cookie stays tied to this one handler.
                tmp.m_OnSystemUnLockDelegate = value;
                m_aEventSinkHelpers.Add(tmp);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Looks for the first helper whose OnSystemUnLock delegate equals value.
        /// </summary>
        public void remove_OnSystemUnLock(ITNBXEvents_OnSystemUnLockEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                int tmpHelperSize = m_aEventSinkHelpers?.Count ?? 0;
                
                for (int i = 0; i < tmpHelperSize; i++)
                {
                    ITNBXEvents_SinkHelper tmpHelper = (ITNBXEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (tmpHelper.m_OnSystemUnLockDelegate != null && tmpHelper.m_OnSystemUnLockDelegate.Equals(value))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        // The cookie stored at add time identifies this helper's advise on the
                        // connection point.
                        m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                        if (tmpHelperSize == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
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
        /// Same add pattern, used for the OnSystemLock event.
        /// </summary>
        public void add_OnSystemLock(ITNBXEvents_OnSystemLockEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                ITNBXEvents_SinkHelper tmp = new ITNBXEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(tmp, out dwCookie);
                tmp.m_dwCookie = dwCookie;
                // The delegate is stored after Advise returns. Both steps run under the lock, so
                // no remove can see the helper half set up.
                tmp.m_OnSystemLockDelegate = value;
                m_aEventSinkHelpers.Add(tmp);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one OnSystemLock registration, matched by delegate equality.
        /// </summary>
        public void remove_OnSystemLock(ITNBXEvents_OnSystemLockEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                int tmpHelperSize = m_aEventSinkHelpers?.Count ?? 0;
                
                for (int i = 0; i < tmpHelperSize; i++)
                {
                    ITNBXEvents_SinkHelper tmpHelper = (ITNBXEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (tmpHelper.m_OnSystemLockDelegate != null && tmpHelper.m_OnSystemLockDelegate.Equals(value))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                        // Uses the count taken before RemoveAt, as in the other remove methods.
                        if (tmpHelperSize == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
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
        /// Same add pattern, used for the OnScreenChange event.
        /// </summary>
        public void add_OnScreenChange(ITNBXEvents_OnScreenChangeEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                ITNBXEvents_SinkHelper tmp = new ITNBXEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(tmp, out dwCookie);
                tmp.m_dwCookie = dwCookie;
                // Only the OnScreenChange field is set on this helper.
                tmp.m_OnScreenChangeDelegate = value;
                m_aEventSinkHelpers.Add(tmp);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first helper whose OnScreenChange delegate equals value.
        /// </summary>
        public void remove_OnScreenChange(ITNBXEvents_OnScreenChangeEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                int tmpHelperSize = m_aEventSinkHelpers?.Count ?? 0;
                
                for (int i = 0; i < tmpHelperSize; i++)
                {
                    ITNBXEvents_SinkHelper tmpHelper = (ITNBXEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (tmpHelper.m_OnScreenChangeDelegate != null && tmpHelper.m_OnScreenChangeDelegate.Equals(value))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                        // Releases shared state only when this removal empties the list.
                        if (tmpHelperSize == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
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
        /// Same add pattern, used for the OnSessionState event.
        /// </summary>
        public void add_OnSessionState(ITNBXEvents_OnSessionStateEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                ITNBXEvents_SinkHelper tmp = new ITNBXEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(tmp, out dwCookie);
                tmp.m_dwCookie = dwCookie;
                // Only the OnSessionState field is set on this helper.
                tmp.m_OnSessionStateDelegate = value;
                m_aEventSinkHelpers.Add(tmp);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first helper whose OnSessionState delegate equals value.
        /// </summary>
        public void remove_OnSessionState(ITNBXEvents_OnSessionStateEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                int tmpHelperSize = m_aEventSinkHelpers?.Count ?? 0;
                
                for (int i = 0; i < tmpHelperSize; i++)
                {
                    ITNBXEvents_SinkHelper tmpHelper = (ITNBXEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (tmpHelper.m_OnSessionStateDelegate != null && tmpHelper.m_OnSessionStateDelegate.Equals(value))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                        // Size 1 means no other event still holds a helper, so the shared
                        // connection point can go.
                        if (tmpHelperSize == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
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
        /// Same add pattern, used for the OnDisconnect event.
        /// </summary>
        public void add_OnDisconnect(ITNBXEvents_OnDisconnectEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                ITNBXEvents_SinkHelper tmp = new ITNBXEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(tmp, out dwCookie);
                tmp.m_dwCookie = dwCookie;
                // Only the OnDisconnect field is set on this helper.
                tmp.m_OnDisconnectDelegate = value;
                m_aEventSinkHelpers.Add(tmp);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first helper whose OnDisconnect delegate equals value.
        /// </summary>
        public void remove_OnDisconnect(ITNBXEvents_OnDisconnectEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                int tmpHelperSize = m_aEventSinkHelpers?.Count ?? 0;
                
                for (int i = 0; i < tmpHelperSize; i++)
                {
                    ITNBXEvents_SinkHelper tmpHelper = (ITNBXEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (tmpHelper.m_OnDisconnectDelegate != null && tmpHelper.m_OnDisconnectDelegate.Equals(value))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        // The helper is already out of the list at this point, regardless of how
                        // Unadvise returns.
                        m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                        if (tmpHelperSize == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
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
        /// Same add pattern, used for the OnConnectionFail event.
        /// </summary>
        public void add_OnConnectionFail(ITNBXEvents_OnConnectionFailEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                ITNBXEvents_SinkHelper tmp = new ITNBXEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(tmp, out dwCookie);
                tmp.m_dwCookie = dwCookie;
                // Only the OnConnectionFail field is set on this helper.
                tmp.m_OnConnectionFailDelegate = value;
                m_aEventSinkHelpers.Add(tmp);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first helper whose OnConnectionFail delegate equals value.
        /// </summary>
        public void remove_OnConnectionFail(ITNBXEvents_OnConnectionFailEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                int tmpHelperSize = m_aEventSinkHelpers?.Count ?? 0;
                
                for (int i = 0; i < tmpHelperSize; i++)
                {
                    ITNBXEvents_SinkHelper tmpHelper = (ITNBXEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (tmpHelper.m_OnConnectionFailDelegate != null && tmpHelper.m_OnConnectionFailDelegate.Equals(value))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                        // Same last-helper check as the other remove methods.
                        if (tmpHelperSize == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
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
        /// Same add pattern, used for the OnConnect event.
        /// </summary>
        public void add_OnConnect(ITNBXEvents_OnConnectEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                ITNBXEvents_SinkHelper tmp = new ITNBXEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(tmp, out dwCookie);
                tmp.m_dwCookie = dwCookie;
                // Only the OnConnect field is set on this helper.
                tmp.m_OnConnectDelegate = value;
                m_aEventSinkHelpers.Add(tmp);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first helper whose OnConnect delegate equals value.
        /// </summary>
        public void remove_OnConnect(ITNBXEvents_OnConnectEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                int tmpHelperSize = m_aEventSinkHelpers?.Count ?? 0;
                
                for (int i = 0; i < tmpHelperSize; i++)
                {
                    ITNBXEvents_SinkHelper tmpHelper = (ITNBXEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (tmpHelper.m_OnConnectDelegate != null && tmpHelper.m_OnConnectDelegate.Equals(value))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
                        // Releases the connection point only when this removal emptied the list.
                        if (tmpHelperSize == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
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
        /// The constructor stores the container and does nothing else. No connection point lookup
        /// happens until a handler is added.
        /// </summary>
        public ITNBXEvents_EventProvider(Object container)
        {
            // This is a direct cast, so an object that does not implement
            // UCOMIConnectionPointContainer throws InvalidCastException here.
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
        }
        
        /// <summary>
        /// Dispose takes no lock itself; the lock is taken only inside the add and remove methods.
        /// </summary>
        public void Dispose()
        {
            // Cleanup is handed to ReleaseConnectionPoint before the object is marked as not
            // needing finalization.
            ReleaseConnectionPoint();
            // Tells the runtime not to run a finalizer for this instance, since cleanup has
            // already been requested above.
            GC.SuppressFinalize(this);
        }
    }
}
