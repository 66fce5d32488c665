using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// .NET events over ITNBXEvents; adding a handler advises a sink through ITNBXEvents_EventProvider.
/// </summary>
[ComEventInterface(typeof(ITNBXEvents), typeof(ITNBXEvents_EventProvider))]
[ComVisible(false)]
public interface ITNBXEvents_Event
{
	event ITNBXEvents_OnConnectEventHandler OnConnect;
	event ITNBXEvents_OnConnectionFailEventHandler OnConnectionFail;
	event ITNBXEvents_OnDisconnectEventHandler OnDisconnect;
	event ITNBXEvents_OnSessionStateEventHandler OnSessionState;
	event ITNBXEvents_OnScreenChangeEventHandler OnScreenChange;
	event ITNBXEvents_OnSystemLockEventHandler OnSystemLock;
	event ITNBXEvents_OnSystemUnLockEventHandler OnSystemUnLock;
	event ITNBXEvents_OnSendAidEventHandler OnSendAid;
	event ITNBXEvents_OnMessageWaitingOnEventHandler OnMessageWaitingOn;
	event ITNBXEvents_OnMessageWaitingOffEventHandler OnMessageWaitingOff;
}

/// <summary>
/// .NET events over IRenviniaXAidHookEvents; adding a handler advises a sink through IRenviniaXAidHookEvents_EventProvider.
/// </summary>
[ComEventInterface(typeof(IRenviniaXAidHookEvents), typeof(IRenviniaXAidHookEvents_EventProvider))]
[ComVisible(false)]
public interface IRenviniaXAidHookEvents_Event
{
	event IRenviniaXAidHookEvents_OnAidKeyEventHandler OnAidKey;
}

/// <summary>
/// .NET events over IRenvinia3287XEvents; adding a handler advises a sink through IRenvinia3287XEvents_EventProvider.
/// </summary>
[ComEventInterface(typeof(IRenvinia3287XEvents), typeof(IRenvinia3287XEvents_EventProvider))]
[ComVisible(false)]
public interface IRenvinia3287XEvents_Event
{
	event IRenvinia3287XEvents_OnStartDocumentEventHandler OnStartDocument;
	event IRenvinia3287XEvents_OnEndDocumentEventHandler OnEndDocument;
	event IRenvinia3287XEvents_OnDataAvailableEventHandler OnDataAvailable;
	event IRenvinia3287XEvents_OnConnectEventHandler OnConnect;
	event IRenvinia3287XEvents_OnConnectionFailEventHandler OnConnectionFail;
	event IRenvinia3287XEvents_OnDisconnectEventHandler OnDisconnect;
}

/// <summary>
/// .NET events over IRenvinia3812XEvents; adding a handler advises a sink through IRenvinia3812XEvents_EventProvider.
/// </summary>
[ComEventInterface(typeof(IRenvinia3812XEvents), typeof(IRenvinia3812XEvents_EventProvider))]
[ComVisible(false)]
public interface IRenvinia3812XEvents_Event
{
	event IRenvinia3812XEvents_OnDataAvailableEventHandler OnDataAvailable;
	event IRenvinia3812XEvents_OnEndDocumentEventHandler OnEndDocument;
	event IRenvinia3812XEvents_OnStartDocumentEventHandler OnStartDocument;
	event IRenvinia3812XEvents_OnConnectionFailEventHandler OnConnectionFail;
	event IRenvinia3812XEvents_OnDisconnectEventHandler OnDisconnect;
	event IRenvinia3812XEvents_OnConnectEventHandler OnConnect;
}
