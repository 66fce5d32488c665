/*
 * Bridges a COM connection point to .NET events, so that callers can subscribe to six callbacks of
 * the IRenvinia3287XEvents source interface. The constructor only stores the container. The first
 * add_ call looks up the connection point, and every add_ then creates its own sink helper and
 * advises it with one delegate set. Each remove_ finds the first helper holding that delegate and
 * unadvises it. When the last helper goes, the connection point is released and both fields are
 * cleared, so a later add_ runs Init again. All add and remove calls share the connection point
 * and helper list under a lock on the instance.
 */
namespace Quadator {
    using System;
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    internal sealed partial class IRenvinia3287XEvents_EventProvider : IRenvinia3287XEvents_Event, IDisposable {
        
        /// <summary>
        /// Set only in the constructor. Later lookups of the connection point go through this
        /// object.
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper per successful add_ call, across all six events. It is null before
        /// the first add_ and after the last helper is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means no subscription is active. Each add_ tests it to decide whether Init must run
        /// first.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Lazily binds to the source interface's connection point and starts an empty helper list.
        /// Callers invoke it only while holding the instance lock.
        /// </summary>
        private void Init() {
            UCOMIConnectionPoint pConnectionPoint;
            Guid id = typeof(IRenvinia3287XEvents).GUID;
            // The GUID of the event interface selects which outgoing interface of the container to
            // connect to.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref id, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            // A new list is created here, so helpers from an earlier, released connection never
            // carry over.
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// Every subscription gets its own sink and its own Advise cookie, even when other
        /// subscriptions for the same event already exist.
        /// </summary>
        public void add_OnDisconnect(IRenvinia3287XEvents_OnDisconnectEventHandler eventHandler) {
            // Locking the instance keeps Init, Advise and the list update atomic against the other
            // add and remove methods.
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                // Only the OnDisconnect delegate of this helper is set, so the helper reacts to
                // that one callback and leaves its other delegate fields null.
                IRenvinia3287XEvents_SinkHelper sinkHelper = new IRenvinia3287XEvents_SinkHelper();
                int cookie;
                // The helper is advised before it is recorded. If Advise throws, nothing is added
                // to the list.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                // The cookie is kept on the helper because Unadvise needs that exact value later.
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_OnDisconnectDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }
        
        /// <summary>
        /// Removes at most one subscription per call. A handler added twice needs two calls to
        /// remove it, and a handler that was never added is ignored.
        /// </summary>
        public void remove_OnDisconnect(IRenvinia3287XEvents_OnDisconnectEventHandler eventHandler) {
            lock (this) {
                // The count is read before any removal. A null list, meaning nothing is
                // subscribed, gives zero and skips the loop.
                int eventHandlerSize = this.m_aEventSinkHelpers?.Count ?? 0;
                for (int i = 0; (i < eventHandlerSize); i = (i + 1)) {
                    IRenvinia3287XEvents_SinkHelper sinkHelper = ((IRenvinia3287XEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    // Equals compares delegates by target and method, so an equivalent delegate
                    // instance built by the caller still matches.
                    if (((sinkHelper.m_OnDisconnectDelegate != null) 
                                && sinkHelper.m_OnDisconnectDelegate.Equals(eventHandler))) {
                        // The loop exits right after this removal, so the index shift caused by
                        // RemoveAt does no harm.
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // The test uses the count taken before removal. For example, with 3
                        // helpers the count is 3, so the connection stays open with 2 left. With 1
                        // helper the count is 1, so the code below tears the connection down.
                        if ((eventHandlerSize > 1)) {
                            break;
                        }
                        // After the last subscription, the COM reference is released and both
                        // fields are nulled, so the next add_ calls Init and binds afresh.
                        Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Same flow as add_OnDisconnect, but the helper's OnConnectionFail delegate is the one
        /// that is set.
        /// </summary>
        public void add_OnConnectionFail(IRenvinia3287XEvents_OnConnectionFailEventHandler eventHandler) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IRenvinia3287XEvents_SinkHelper sinkHelper = new IRenvinia3287XEvents_SinkHelper();
                int cookie;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_OnConnectionFailDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }
        
        /// <summary>
        /// Same matching and teardown as remove_OnDisconnect, comparing the OnConnectionFail
        /// delegate field.
        /// </summary>
        public void remove_OnConnectionFail(IRenvinia3287XEvents_OnConnectionFailEventHandler eventHandler) {
            lock (this) {
                int eventHandlerSize = this.m_aEventSinkHelpers?.Count ?? 0;
                for (int i = 0; (i < eventHandlerSize); i = (i + 1)) {
                    IRenvinia3287XEvents_SinkHelper sinkHelper = ((IRenvinia3287XEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((sinkHelper.m_OnConnectionFailDelegate != null) 
                                && sinkHelper.m_OnConnectionFailDelegate.Equals(eventHandler))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if ((eventHandlerSize > 1)) {
                            break;
                        }
                        Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Same flow as add_OnDisconnect, filling the helper's OnConnect delegate.
        /// </summary>
        public void add_OnConnect(IRenvinia3287XEvents_OnConnectEventHandler eventHandler) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IRenvinia3287XEvents_SinkHelper sinkHelper = new IRenvinia3287XEvents_SinkHelper();
                int cookie;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_OnConnectDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }
        
        /// <summary>
        /// Same matching and teardown as remove_OnDisconnect, using the OnConnect delegate field.
        /// </summary>
        public void remove_OnConnect(IRenvinia3287XEvents_OnConnectEventHandler eventHandler) {
            lock (this) {
                int eventHandlerSize = this.m_aEventSinkHelpers?.Count ?? 0;
                for (int i = 0; (i < eventHandlerSize); i = (i + 1)) {
                    IRenvinia3287XEvents_SinkHelper sinkHelper = ((IRenvinia3287XEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((sinkHelper.m_OnConnectDelegate != null) 
                                && sinkHelper.m_OnConnectDelegate.Equals(eventHandler))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if ((eventHandlerSize > 1)) {
                            break;
                        }
                        Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Same flow as add_OnDisconnect, filling the helper's OnDataAvailable delegate.
        /// </summary>
        public void add_OnDataAvailable(IRenvinia3287XEvents_OnDataAvailableEventHandler eventHandler) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IRenvinia3287XEvents_SinkHelper sinkHelper = new IRenvinia3287XEvents_SinkHelper();
                int cookie;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_OnDataAvailableDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }
        
        /// <summary>
        /// Same matching and teardown as remove_OnDisconnect, using the OnDataAvailable delegate
        /// field. Helpers added for other events are skipped because that field is null in them.
        /// </summary>
        public void remove_OnDataAvailable(IRenvinia3287XEvents_OnDataAvailableEventHandler eventHandler) {
            lock (this) {
                int eventHandlerSize = this.m_aEventSinkHelpers?.Count ?? 0;
                for (int i = 0; (i < eventHandlerSize); i = (i + 1)) {
                    IRenvinia3287XEvents_SinkHelper sinkHelper = ((IRenvinia3287XEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((sinkHelper.m_OnDataAvailableDelegate != null) 
                                && sinkHelper.m_OnDataAvailableDelegate.Equals(eventHandler))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if ((eventHandlerSize > 1)) {
                            break;
                        }
                        Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Same flow as add_OnDisconnect, filling the helper's OnEndDocument delegate.
        /// </summary>
        public void add_OnEndDocument(IRenvinia3287XEvents_OnEndDocumentEventHandler eventHandler) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IRenvinia3287XEvents_SinkHelper sinkHelper = new IRenvinia3287XEvents_SinkHelper();
                int cookie;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_OnEndDocumentDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }
        
        /// <summary>
        /// Same matching and teardown as remove_OnDisconnect, using the OnEndDocument delegate
        /// field.
        /// </summary>
        public void remove_OnEndDocument(IRenvinia3287XEvents_OnEndDocumentEventHandler eventHandler) {
            lock (this) {
                int eventHandlerSize = this.m_aEventSinkHelpers?.Count ?? 0;
                for (int i = 0; (i < eventHandlerSize); i = (i + 1)) {
                    IRenvinia3287XEvents_SinkHelper sinkHelper = ((IRenvinia3287XEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((sinkHelper.m_OnEndDocumentDelegate != null) 
                                && sinkHelper.m_OnEndDocumentDelegate.Equals(eventHandler))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if ((eventHandlerSize > 1)) {
                            break;
                        }
                        Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Same flow as add_OnDisconnect, filling the helper's OnStartDocument delegate.
        /// </summary>
        public void add_OnStartDocument(IRenvinia3287XEvents_OnStartDocumentEventHandler eventHandler) {
            lock (this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IRenvinia3287XEvents_SinkHelper sinkHelper = new IRenvinia3287XEvents_SinkHelper();
                int cookie;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_OnStartDocumentDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }
        
        /// <summary>
        /// Same matching and teardown as remove_OnDisconnect, using the OnStartDocument delegate
        /// field.
        /// </summary>
        public void remove_OnStartDocument(IRenvinia3287XEvents_OnStartDocumentEventHandler eventHandler) {
            lock (this) {
                int eventHandlerSize = this.m_aEventSinkHelpers?.Count ?? 0;
                for (int i = 0; (i < eventHandlerSize); i = (i + 1)) {
                    IRenvinia3287XEvents_SinkHelper sinkHelper = ((IRenvinia3287XEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                    if (((sinkHelper.m_OnStartDocumentDelegate != null) 
                                && sinkHelper.m_OnStartDocumentDelegate.Equals(eventHandler))) {
                        this.m_aEventSinkHelpers.RemoveAt(i);
                        this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if ((eventHandlerSize > 1)) {
                            break;
                        }
                        Marshal.ReleaseComObject(this.m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// The cast throws InvalidCastException if the object is not a connection point container.
        /// No connection lookup happens until the first add_.
        /// </summary>
        public IRenvinia3287XEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((UCOMIConnectionPointContainer)(container));
        }

        public void Dispose()
        {
            // Calls Finalize through reflection on this instance. Because the method is virtual,
            // the call is dispatched to the most derived override.
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            // Suppressing finalization afterwards stops the garbage collector from running the
            // finalizer a second time.
            GC.SuppressFinalize(this);
        }
    }
}
