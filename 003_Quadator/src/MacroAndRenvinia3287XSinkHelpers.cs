using System.Runtime.InteropServices;

namespace Quadator
{
	#region IRenviniaXMacroEvents 事件分派器助手类

	/// <summary>
	/// Helper Class for handling IRenviniaXMacroEvents events
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class IRenviniaXMacroEvents_SinkHelper : IRenviniaXMacroEvents
	{
		#region 字段

		/// <summary>
		/// 事件 OnStopPlaying ( ) 的处理程序 (默认情况下被初始化为 null)
		/// </summary>
		public IRenviniaXMacroEvents_OnStopPlayingEventHandler m_OnStopPlayingDelegate;

		/// <summary>
		/// 事件 OnStartPlaying ( ) 的处理程序 (默认情况下被初始化为 null)
		/// </summary>
		public IRenviniaXMacroEvents_OnStartPlayingEventHandler m_OnStartPlayingDelegate;

		/// <summary>
		/// 事件 OnStopRecording ( ) 的处理程序 (默认情况下被初始化为 null)
		/// </summary>
		public IRenviniaXMacroEvents_OnStopRecordingEventHandler m_OnStopRecordingDelegate;

		/// <summary>
		/// 事件 OnStartRecording ( ) 的处理程序 (默认情况下被初始化为 null)
		/// </summary>
		public IRenviniaXMacroEvents_OnStartRecordingEventHandler m_OnStartRecordingDelegate;

		/// <summary>
		/// 标识事件回调已挂接ID
		/// </summary>
		public int m_dwCookie;

		#endregion

		#region IRenviniaXMacroEvents

		/// <summary>
		/// Called by the COM event source when macro playback stops. With no handler attached, the
		/// notice is dropped without error.
		/// </summary>
		public void OnStopPlaying()
		{
			// The field is read twice, so if another thread sets it to null between the check and
			// the call, the call throws. Copy it to a local first if handlers can be detached
			// while events arrive.
			if (m_OnStopPlayingDelegate != null) m_OnStopPlayingDelegate();
		}

		public void OnStartPlaying()
		{
			if (m_OnStartPlayingDelegate != null) m_OnStartPlayingDelegate();
		}

		public void OnStopRecording()
		{
			if (m_OnStopRecordingDelegate != null) m_OnStopRecordingDelegate();
		}

		public void OnStartRecording()
		{
			if (m_OnStartRecordingDelegate != null) m_OnStartRecordingDelegate();
		}

		#endregion

		/// <summary>
		/// 默认类构造函数 将所有代理都初始化为 null
		/// </summary>
		internal IRenviniaXMacroEvents_SinkHelper()
		{
			// The cookie stays 0 until the event source hands one back on attach. The same value
			// has to be passed again to detach, so keep it unchanged while the sink is attached.
			m_dwCookie = 0;
			m_OnStopPlayingDelegate = null;
			m_OnStartPlayingDelegate = null;
			m_OnStopRecordingDelegate = null;
			m_OnStartRecordingDelegate = null;
		}
	}//public sealed class IRenviniaXMacroEvents_SinkHelper : IRenviniaXMacroEvents

	#endregion

	#region IRenvinia3287XEvents 事件分派器助手类

	/// <summary>
	/// Helper Class for handling IRenvinia3287XEvents events
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class IRenvinia3287XEvents_SinkHelper : IRenvinia3287XEvents
	{
		#region 字段

		/// <summary>
		/// 事件 OnDisconnect ( ) 的处理程序 (默认情况下被初始化为 null)
		/// </summary>
		public IRenvinia3287XEvents_OnDisconnectEventHandler m_OnDisconnectDelegate;

		/// <summary>
		/// 事件 OnConnectionFail ( ) 的处理程序 (默认情况下被初始化为 null)
		/// </summary>
		public IRenvinia3287XEvents_OnConnectionFailEventHandler m_OnConnectionFailDelegate;

		/// <summary>
		/// 事件 OnConnect ( ) 的处理程序 (默认情况下被初始化为 null)
		/// </summary>
		public IRenvinia3287XEvents_OnConnectEventHandler m_OnConnectDelegate;

		/// <summary>
		/// 事件 OnDataAvailable ( ) 的处理程序 (默认情况下被初始化为 null)
		/// </summary>
		public IRenvinia3287XEvents_OnDataAvailableEventHandler m_OnDataAvailableDelegate;

		/// <summary>
		/// 事件 OnEndDocument ( ) 的处理程序 (默认情况下被初始化为 null)
		/// </summary>
		public IRenvinia3287XEvents_OnEndDocumentEventHandler m_OnEndDocumentDelegate;

		/// <summary>
		/// 事件 OnStartDocument ( ) 的处理程序 (默认情况下被初始化为 null)
		/// </summary>
		public IRenvinia3287XEvents_OnStartDocumentEventHandler m_OnStartDocumentDelegate;

		/// <summary>
		/// 标识事件回调已挂接ID
		/// </summary>
		public int m_dwCookie;

		#endregion

		#region IRenvinia3287XEvents

		/// <summary>
		/// Each printer notice goes to at most one delegate. A multicast delegate runs its handlers
		/// in order, and an exception from one of them stops the rest and goes back to the caller
		/// of this method.
		/// </summary>
		public void OnDisconnect()
		{
			if (m_OnDisconnectDelegate != null) m_OnDisconnectDelegate();
		}

		public void OnConnectionFail()
		{
			if (m_OnConnectionFailDelegate != null) m_OnConnectionFailDelegate();
		}

		public void OnConnect()
		{
			if (m_OnConnectDelegate != null) m_OnConnectDelegate();
		}

		/// <summary>
		/// Only the notice passes through, with no arguments. Handlers have to read the data from
		/// the component themselves.
		/// </summary>
		public void OnDataAvailable()
		{
			if (m_OnDataAvailableDelegate != null) m_OnDataAvailableDelegate();
		}

		public void OnEndDocument()
		{
			if (m_OnEndDocumentDelegate != null) m_OnEndDocumentDelegate();
		}

		public void OnStartDocument()
		{
			if (m_OnStartDocumentDelegate != null) m_OnStartDocumentDelegate();
		}

		#endregion

		/// <summary>
		/// 默认类构造函数 将所有代理都初始化为 null
		/// </summary>
		internal IRenvinia3287XEvents_SinkHelper()
		{
			// Fields already start as 0 and null. These assignments only make that starting state
			// explicit.
			m_dwCookie = 0;
			m_OnDisconnectDelegate = null;
			m_OnConnectionFailDelegate = null;
			m_OnConnectDelegate = null;
			m_OnDataAvailableDelegate = null;
			m_OnEndDocumentDelegate = null;
			m_OnStartDocumentDelegate = null;
		}
	}//public sealed class IRenvinia3287XEvents_SinkHelper : IRenvinia3287XEvents

	#endregion
}
