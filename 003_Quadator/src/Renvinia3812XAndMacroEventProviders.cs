/*
 * Bridges COM connection-point events to .NET events for two event interfaces, with one provider
 * class for each. The first add on any event asks the container passed to the constructor for the
 * connection point that matches the events interface's GUID. Each add then advises a new sink
 * helper that carries one delegate and the cookie that Advise returned. A remove finds the first
 * helper that holds an equal delegate for the same event and unadvises its cookie. When that
 * helper was the last one, the remove also releases the connection point, so the next add looks it
 * up again. Every add and remove locks on the provider instance.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Threading;

namespace Quadator {
	internal sealed partial class IRenvinia3812XEvents_EventProvider : IRenvinia3812XEvents_Event, IDisposable {
		/// <summary>
		/// Set once by the constructor. Init queries it each time the connection point has to be
		/// looked up again.
		/// </summary>
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per live subscription across all events of this class, in
		/// subscription order. It is null before the first add and after the last remove.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null before the first subscription and after the last one is removed. The add accessors
		/// treat null as the signal to call Init.
		/// </summary>
		private UCOMIConnectionPoint m_ConnectionPoint;
		/// <summary>
		/// Called under the instance lock from an add accessor when the connection point is null.
		/// It installs a fresh empty helper list, which works because the remove path clears the
		/// connection point and the list together.
		/// </summary>
		private void Init() {
			UCOMIConnectionPoint connectionPoint;
			// The GUID of the events interface selects which outgoing interface of the container
			// to connect to.
			Guid eventsIid = typeof(IRenvinia3812XEvents).GUID;
			m_ConnectionPointContainer.FindConnectionPoint(ref eventsIid, out connectionPoint);
			m_ConnectionPoint = connectionPoint;
			m_aEventSinkHelpers = new ArrayList();
		}
		/// <summary>
		/// Each add makes its own sink and its own Advise call. Subscribing the same delegate twice
		/// therefore gives two helpers and two cookies, and it takes two matching removes to drop
		/// both.
		/// </summary>
		public event IRenvinia3812XEvents_OnDataAvailableEventHandler OnDataAvailable {
			add {
				// The lock object is the instance itself and is shared by every add and remove in
				// this class. Two of these accessors therefore never change the list or the
				// connection point at the same time.
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null)
						Init();
					IRenvinia3812XEvents_SinkHelper sinkHelper = new IRenvinia3812XEvents_SinkHelper();
					int cookie;
					// Advise runs before the helper is stored. If it throws, the finally still
					// releases the lock and the list is not changed, although a connection point
					// found by Init stays set.
					m_ConnectionPoint.Advise(sinkHelper, out cookie);
					// The cookie is kept so that remove can pass it to Unadvise.
					sinkHelper.m_dwCookie = cookie;
					sinkHelper.m_OnDataAvailableDelegate = value;
					m_aEventSinkHelpers.Add(sinkHelper);
				}
				finally {
					Monitor.Exit(this);
				}
			}
			remove {
				Monitor.Enter(this);
				try {
					// A null list means nothing is subscribed, so count is 0 and the loop is
					// skipped. An unmatched delegate just runs index up to count and changes
					// nothing.
					int count = m_aEventSinkHelpers?.Count ?? 0;
					int index = 0;
					if (0 < count) {
						do {
							IRenvinia3812XEvents_SinkHelper sinkHelper = (IRenvinia3812XEvents_SinkHelper) m_aEventSinkHelpers[index];
							// Helpers made for other events leave this field null, so the null
							// check skips them. The break after a match means only the first equal
							// delegate is removed, and a null value never matches.
							if (sinkHelper.m_OnDataAvailableDelegate != null && sinkHelper.m_OnDataAvailableDelegate.Equals(value)) {
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// count was read before RemoveAt, so count > 1 means helpers
								// remain. Example: with 3 helpers and a match at index 1,
								// RemoveAt(1) leaves 2 and the loop breaks. Only when count was 1
								// does the code go on to release.
								if (count > 1)
									break;
								// Removing the last sink releases the runtime wrapper of the
								// connection point and clears both fields. The next add on any
								// event of this class then runs Init again.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							index++;
						}
						while (index < count);
					}
				}
				finally {
					Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// Follows the same pattern as OnDataAvailable. The only difference is that the delegate is
		/// stored in, and matched against, the end-document field of the helper.
		/// </summary>
		public event IRenvinia3812XEvents_OnEndDocumentEventHandler OnEndDocument {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null)
						Init();
					IRenvinia3812XEvents_SinkHelper sinkHelper = new IRenvinia3812XEvents_SinkHelper();
					int cookie;
					m_ConnectionPoint.Advise(sinkHelper, out cookie);
					sinkHelper.m_dwCookie = cookie;
					sinkHelper.m_OnEndDocumentDelegate = value;
					m_aEventSinkHelpers.Add(sinkHelper);
				}
				finally {
					Monitor.Exit(this);
				}
			}
			remove {
				Monitor.Enter(this);
				try {
					int count = m_aEventSinkHelpers?.Count ?? 0;
					int index = 0;
					if (0 < count) {
						do {
							IRenvinia3812XEvents_SinkHelper sinkHelper = (IRenvinia3812XEvents_SinkHelper) m_aEventSinkHelpers[index];
							// Only helpers created by an OnEndDocument add have this field set.
							if (sinkHelper.m_OnEndDocumentDelegate != null && sinkHelper.m_OnEndDocumentDelegate.Equals(value)) {
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count > 1)
									break;
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							index++;
						}
						while (index < count);
					}
				}
				finally {
					Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// A start-document subscription still counts toward the shared helper list. Removing it
		/// can release the connection point only when it is the last helper of any event.
		/// </summary>
		public event IRenvinia3812XEvents_OnStartDocumentEventHandler OnStartDocument {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null)
						Init();
					IRenvinia3812XEvents_SinkHelper sinkHelper = new IRenvinia3812XEvents_SinkHelper();
					int cookie;
					m_ConnectionPoint.Advise(sinkHelper, out cookie);
					sinkHelper.m_dwCookie = cookie;
					sinkHelper.m_OnStartDocumentDelegate = value;
					m_aEventSinkHelpers.Add(sinkHelper);
				}
				finally {
					Monitor.Exit(this);
				}
			}
			remove {
				Monitor.Enter(this);
				try {
					int count = m_aEventSinkHelpers?.Count ?? 0;
					int index = 0;
					if (0 < count) {
						do {
							IRenvinia3812XEvents_SinkHelper sinkHelper = (IRenvinia3812XEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (sinkHelper.m_OnStartDocumentDelegate != null && sinkHelper.m_OnStartDocumentDelegate.Equals(value)) {
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count > 1)
									break;
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							index++;
						}
						while (index < count);
					}
				}
				finally {
					Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// Connection-failure handlers get their own sink and cookie, independent of the other
		/// events' subscriptions.
		/// </summary>
		public event IRenvinia3812XEvents_OnConnectionFailEventHandler OnConnectionFail {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null)
						Init();
					IRenvinia3812XEvents_SinkHelper sinkHelper = new IRenvinia3812XEvents_SinkHelper();
					int cookie;
					m_ConnectionPoint.Advise(sinkHelper, out cookie);
					sinkHelper.m_dwCookie = cookie;
					sinkHelper.m_OnConnectionFailDelegate = value;
					m_aEventSinkHelpers.Add(sinkHelper);
				}
				finally {
					Monitor.Exit(this);
				}
			}
			remove {
				Monitor.Enter(this);
				try {
					int count = m_aEventSinkHelpers?.Count ?? 0;
					int index = 0;
					if (0 < count) {
						do {
							IRenvinia3812XEvents_SinkHelper sinkHelper = (IRenvinia3812XEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (sinkHelper.m_OnConnectionFailDelegate != null && sinkHelper.m_OnConnectionFailDelegate.Equals(value)) {
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// As in the other removes, this reads the count taken before
								// RemoveAt.
								if (count > 1)
									break;
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							index++;
						}
						while (index < count);
					}
				}
				finally {
					Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// Disconnect handlers follow the same lazy lookup, advise and release cycle as the other
		/// events.
		/// </summary>
		public event IRenvinia3812XEvents_OnDisconnectEventHandler OnDisconnect {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null)
						Init();
					IRenvinia3812XEvents_SinkHelper sinkHelper = new IRenvinia3812XEvents_SinkHelper();
					int cookie;
					m_ConnectionPoint.Advise(sinkHelper, out cookie);
					sinkHelper.m_dwCookie = cookie;
					sinkHelper.m_OnDisconnectDelegate = value;
					m_aEventSinkHelpers.Add(sinkHelper);
				}
				finally {
					Monitor.Exit(this);
				}
			}
			remove {
				Monitor.Enter(this);
				try {
					int count = m_aEventSinkHelpers?.Count ?? 0;
					int index = 0;
					if (0 < count) {
						do {
							IRenvinia3812XEvents_SinkHelper sinkHelper = (IRenvinia3812XEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (sinkHelper.m_OnDisconnectDelegate != null && sinkHelper.m_OnDisconnectDelegate.Equals(value)) {
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count > 1)
									break;
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							index++;
						}
						while (index < count);
					}
				}
				finally {
					Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// Connect handlers are stored in their own helper field. A remove with a delegate added to
		/// a different event finds no match here.
		/// </summary>
		public event IRenvinia3812XEvents_OnConnectEventHandler OnConnect {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null)
						Init();
					IRenvinia3812XEvents_SinkHelper sinkHelper = new IRenvinia3812XEvents_SinkHelper();
					int cookie;
					m_ConnectionPoint.Advise(sinkHelper, out cookie);
					sinkHelper.m_dwCookie = cookie;
					sinkHelper.m_OnConnectDelegate = value;
					m_aEventSinkHelpers.Add(sinkHelper);
				}
				finally {
					Monitor.Exit(this);
				}
			}
			remove {
				Monitor.Enter(this);
				try {
					int count = m_aEventSinkHelpers?.Count ?? 0;
					int index = 0;
					if (0 < count) {
						do {
							IRenvinia3812XEvents_SinkHelper sinkHelper = (IRenvinia3812XEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (sinkHelper.m_OnConnectDelegate != null && sinkHelper.m_OnConnectDelegate.Equals(value)) {
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count > 1)
									break;
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							index++;
						}
						while (index < count);
					}
				}
				finally {
					Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// The argument must implement the connection point container interface, otherwise the cast
		/// throws InvalidCastException. No connection is made until the first add.
		/// </summary>
		public IRenvinia3812XEvents_EventProvider(object connectionPointContainer)
			 {
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer) connectionPointContainer;
		}
		/// <summary>
		/// If ReleaseConnectionPoint throws, SuppressFinalize is not reached.
		/// </summary>
		public void Dispose() { ReleaseConnectionPoint(); System.GC.SuppressFinalize(this); }
	}
}

namespace Quadator {
	internal sealed partial class IRenviniaXMacroEvents_EventProvider : IRenviniaXMacroEvents_Event, IDisposable {
		/// <summary>
		/// Holds the same three-field state as the document-event provider above, kept separately
		/// for the macro events. The two providers do not share a connection point or a helper
		/// list.
		/// </summary>
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		private ArrayList m_aEventSinkHelpers;
		private UCOMIConnectionPoint m_ConnectionPoint;
		/// <summary>
		/// Looks up the connection point by the macro events interface GUID instead of the document
		/// one.
		/// </summary>
		private void Init() {
			UCOMIConnectionPoint connectionPoint;
			Guid eventsIid = typeof(IRenviniaXMacroEvents).GUID;
			m_ConnectionPointContainer.FindConnectionPoint(ref eventsIid, out connectionPoint);
			m_ConnectionPoint = connectionPoint;
			m_aEventSinkHelpers = new ArrayList();
		}
		/// <summary>
		/// Each add advises a new macro sink. Removing a stop-playing handler matches only the
		/// stop-playing field of each helper.
		/// </summary>
		public event IRenviniaXMacroEvents_OnStopPlayingEventHandler OnStopPlaying {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null)
						Init();
					IRenviniaXMacroEvents_SinkHelper sinkHelper = new IRenviniaXMacroEvents_SinkHelper();
					int cookie;
					// The cookie from this Advise is the one the matching remove later passes to
					// Unadvise.
					m_ConnectionPoint.Advise(sinkHelper, out cookie);
					sinkHelper.m_dwCookie = cookie;
					sinkHelper.m_OnStopPlayingDelegate = value;
					m_aEventSinkHelpers.Add(sinkHelper);
				}
				finally {
					Monitor.Exit(this);
				}
			}
			remove {
				Monitor.Enter(this);
				try {
					int count = m_aEventSinkHelpers?.Count ?? 0;
					int index = 0;
					if (0 < count) {
						do {
							IRenviniaXMacroEvents_SinkHelper sinkHelper = (IRenviniaXMacroEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (sinkHelper.m_OnStopPlayingDelegate != null && sinkHelper.m_OnStopPlayingDelegate.Equals(value)) {
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// Example: with one stop-playing and one start-playing helper,
								// count is 2, so removing either one breaks here and leaves the
								// connection point open.
								if (count > 1)
									break;
								// Clearing both fields here makes the next add on any macro event
								// call Init and advise on a freshly found connection point.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							index++;
						}
						while (index < count);
					}
				}
				finally {
					Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// Start-playing handlers use the same subscription cycle, stored in their own helper
		/// field.
		/// </summary>
		public event IRenviniaXMacroEvents_OnStartPlayingEventHandler OnStartPlaying {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null)
						Init();
					IRenviniaXMacroEvents_SinkHelper sinkHelper = new IRenviniaXMacroEvents_SinkHelper();
					int cookie;
					m_ConnectionPoint.Advise(sinkHelper, out cookie);
					sinkHelper.m_dwCookie = cookie;
					sinkHelper.m_OnStartPlayingDelegate = value;
					m_aEventSinkHelpers.Add(sinkHelper);
				}
				finally {
					Monitor.Exit(this);
				}
			}
			remove {
				Monitor.Enter(this);
				try {
					int count = m_aEventSinkHelpers?.Count ?? 0;
					int index = 0;
					if (0 < count) {
						do {
							IRenviniaXMacroEvents_SinkHelper sinkHelper = (IRenviniaXMacroEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (sinkHelper.m_OnStartPlayingDelegate != null && sinkHelper.m_OnStartPlayingDelegate.Equals(value)) {
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count > 1)
									break;
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							index++;
						}
						while (index < count);
					}
				}
				finally {
					Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// Stop-recording handlers match only helpers whose stop-recording field is set.
		/// </summary>
		public event IRenviniaXMacroEvents_OnStopRecordingEventHandler OnStopRecording {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null)
						Init();
					IRenviniaXMacroEvents_SinkHelper sinkHelper = new IRenviniaXMacroEvents_SinkHelper();
					int cookie;
					m_ConnectionPoint.Advise(sinkHelper, out cookie);
					sinkHelper.m_dwCookie = cookie;
					sinkHelper.m_OnStopRecordingDelegate = value;
					m_aEventSinkHelpers.Add(sinkHelper);
				}
				finally {
					Monitor.Exit(this);
				}
			}
			remove {
				Monitor.Enter(this);
				try {
					int count = m_aEventSinkHelpers?.Count ?? 0;
					int index = 0;
					if (0 < count) {
						do {
							IRenviniaXMacroEvents_SinkHelper sinkHelper = (IRenviniaXMacroEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (sinkHelper.m_OnStopRecordingDelegate != null && sinkHelper.m_OnStopRecordingDelegate.Equals(value)) {
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count > 1)
									break;
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							index++;
						}
						while (index < count);
					}
				}
				finally {
					Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// Start-recording handlers, like every event here, share the instance lock and the helper
		/// list.
		/// </summary>
		public event IRenviniaXMacroEvents_OnStartRecordingEventHandler OnStartRecording {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null)
						Init();
					IRenviniaXMacroEvents_SinkHelper sinkHelper = new IRenviniaXMacroEvents_SinkHelper();
					int cookie;
					m_ConnectionPoint.Advise(sinkHelper, out cookie);
					sinkHelper.m_dwCookie = cookie;
					sinkHelper.m_OnStartRecordingDelegate = value;
					m_aEventSinkHelpers.Add(sinkHelper);
				}
				finally {
					Monitor.Exit(this);
				}
			}
			remove {
				Monitor.Enter(this);
				try {
					int count = m_aEventSinkHelpers?.Count ?? 0;
					int index = 0;
					if (0 < count) {
						do {
							IRenviniaXMacroEvents_SinkHelper sinkHelper = (IRenviniaXMacroEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (sinkHelper.m_OnStartRecordingDelegate != null && sinkHelper.m_OnStartRecordingDelegate.Equals(value)) {
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count > 1)
									break;
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							index++;
						}
						while (index < count);
					}
				}
				finally {
					Monitor.Exit(this);
				}
			}
		}
		/// <summary>
		/// A container that does not implement the connection point container interface makes this
		/// cast throw InvalidCastException.
		/// </summary>
		public IRenviniaXMacroEvents_EventProvider(object connectionPointContainer)
			 {
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer) connectionPointContainer;
		}
		/// <summary>
		/// Finalization is suppressed only after ReleaseConnectionPoint returns without throwing.
		/// </summary>
		public void Dispose() { ReleaseConnectionPoint(); System.GC.SuppressFinalize(this); }
	}
}
