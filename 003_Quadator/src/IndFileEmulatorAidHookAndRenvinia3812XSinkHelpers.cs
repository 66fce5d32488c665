/*
 * Four sealed classes each implement one event interface by forwarding every callback, unchanged,
 * to a public delegate field of the matching handler type. Code outside these classes fills the
 * delegate fields and can keep a cookie in the int field. The classes read the delegates but never
 * assign them after construction. Each callback checks its delegate before calling it, so handlers
 * can be attached or cleared at any time between calls. Only the aid-key callback returns a value,
 * and it passes the handler's bool back to the caller.
 */
namespace Quadator {
  using System.Runtime.InteropServices;

  /// <summary>
  /// ClassInterfaceType.None stops COM interop from generating a class interface, so COM clients
  /// reach this object only through the event interface it implements.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  public sealed class IRenviniaXIndFileEvents_SinkHelper : IRenviniaXIndFileEvents  {
    /// <summary>
    /// Starts at 0, and no code in this class changes it; it is left for outside code to record a
    /// cookie in.
    /// </summary>
    public int m_dwCookie;

    public IRenviniaXIndFileEvents_OnAbortingEventHandler m_OnAbortingDelegate;
    public IRenviniaXIndFileEvents_OnCompleteEventHandler m_OnCompleteDelegate;
    public IRenviniaXIndFileEvents_OnRunningEventHandler m_OnRunningDelegate;
    public IRenviniaXIndFileEvents_OnUpdateLengthEventHandler m_OnUpdateLengthDelegate;

    public void OnAborting() {
      // A callback that arrives before a handler is attached, or after it is cleared, does
      // nothing.
      if(m_OnAbortingDelegate != null) {
        m_OnAbortingDelegate();
      }
    }

    public void OnComplete() {
      if(m_OnCompleteDelegate != null) {
        m_OnCompleteDelegate();
      }
    }

    public void OnRunning() {
      if(m_OnRunningDelegate != null) {
        m_OnRunningDelegate();
      }
    }

    public void OnUpdateLength() {
      if(m_OnUpdateLengthDelegate != null) {
        m_OnUpdateLengthDelegate();
      }
    }


    /// <summary>
    /// Internal, so only code in the same assembly can create a sink, and each new sink starts with
    /// no handlers attached.
    /// </summary>
    internal IRenviniaXIndFileEvents_SinkHelper() {
      m_dwCookie = 0;

      m_OnAbortingDelegate = null;
      m_OnCompleteDelegate = null;
      m_OnRunningDelegate = null;
      m_OnUpdateLengthDelegate = null;
    }
  }

  /// <summary>
  /// Same forwarding pattern as the file events sink, here for five emulator callbacks that take no
  /// arguments.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  public sealed class IRenviniaXEmulatorEvents_SinkHelper : IRenviniaXEmulatorEvents  {
    public int m_dwCookie;

    public IRenviniaXEmulatorEvents_OnCursorPosEventHandler m_OnCursorPosDelegate;
    public IRenviniaXEmulatorEvents_OnInsertModeChangeEventHandler m_OnInsertModeChangeDelegate;
    public IRenviniaXEmulatorEvents_OnInputInhibitChangeEventHandler m_OnInputInhibitChangeDelegate;
    public IRenviniaXEmulatorEvents_OnDblClickEventHandler m_OnDblClickDelegate;
    public IRenviniaXEmulatorEvents_OnClickEventHandler m_OnClickDelegate;

    public void OnCursorPos() {
      if(m_OnCursorPosDelegate != null) {
        m_OnCursorPosDelegate();
      }
    }

    public void OnInsertModeChange() {
      if(m_OnInsertModeChangeDelegate != null) {
        m_OnInsertModeChangeDelegate();
      }
    }

    public void OnInputInhibitChange() {
      if(m_OnInputInhibitChangeDelegate != null) {
        m_OnInputInhibitChangeDelegate();
      }
    }

    public void OnDblClick() {
      if(m_OnDblClickDelegate != null) {
        m_OnDblClickDelegate();
      }
    }

    public void OnClick() {
      if(m_OnClickDelegate != null) {
        m_OnClickDelegate();
      }
    }


    internal IRenviniaXEmulatorEvents_SinkHelper() {
      m_dwCookie = 0;

      m_OnCursorPosDelegate = null;
      m_OnInsertModeChangeDelegate = null;
      m_OnInputInhibitChangeDelegate = null;
      m_OnDblClickDelegate = null;
      m_OnClickDelegate = null;
    }
  }

  [ClassInterface(ClassInterfaceType.None)]
  public sealed class IRenviniaXAidHookEvents_SinkHelper : IRenviniaXAidHookEvents  {
    public int m_dwCookie;

    public IRenviniaXAidHookEvents_OnAidKeyEventHandler m_OnAidKeyDelegate;

    /// <summary>
    /// The string is handed to the handler as received, and the handler's bool becomes the
    /// callback's own result.
    /// </summary>
    public bool OnAidKey(string Value) {
      if(m_OnAidKeyDelegate != null) {
        return m_OnAidKeyDelegate(Value);
      }

      // With no handler attached the callback answers false, the default for bool; for example,
      // OnAidKey("x") on a freshly built sink returns false without running anything.
      return default(bool);
    }


    internal IRenviniaXAidHookEvents_SinkHelper() {
      m_dwCookie = 0;

      m_OnAidKeyDelegate = null;
    }
  }

  /// <summary>
  /// Six parameterless callbacks, each forwarded to its own delegate field, so a missing handler
  /// for one event does not affect the others.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  public sealed class IRenvinia3812XEvents_SinkHelper : IRenvinia3812XEvents  {
    public int m_dwCookie;

    public IRenvinia3812XEvents_OnDataAvailableEventHandler m_OnDataAvailableDelegate;
    public IRenvinia3812XEvents_OnEndDocumentEventHandler m_OnEndDocumentDelegate;
    public IRenvinia3812XEvents_OnStartDocumentEventHandler m_OnStartDocumentDelegate;
    public IRenvinia3812XEvents_OnConnectionFailEventHandler m_OnConnectionFailDelegate;
    public IRenvinia3812XEvents_OnDisconnectEventHandler m_OnDisconnectDelegate;
    public IRenvinia3812XEvents_OnConnectEventHandler m_OnConnectDelegate;

    public void OnDataAvailable() {
      if(m_OnDataAvailableDelegate != null) {
        m_OnDataAvailableDelegate();
      }
    }

    public void OnEndDocument() {
      if(m_OnEndDocumentDelegate != null) {
        m_OnEndDocumentDelegate();
      }
    }

    public void OnStartDocument() {
      if(m_OnStartDocumentDelegate != null) {
        m_OnStartDocumentDelegate();
      }
    }

    public void OnConnectionFail() {
      if(m_OnConnectionFailDelegate != null) {
        m_OnConnectionFailDelegate();
      }
    }

    public void OnDisconnect() {
      if(m_OnDisconnectDelegate != null) {
        m_OnDisconnectDelegate();
      }
    }

    public void OnConnect() {
      if(m_OnConnectDelegate != null) {
        m_OnConnectDelegate();
      }
    }


    /// <summary>
    /// Cookie 0 and all six delegates null, the same starting state as the other sinks in this
    /// file.
    /// </summary>
    internal IRenvinia3812XEvents_SinkHelper() {
      m_dwCookie = 0;

      m_OnDataAvailableDelegate = null;
      m_OnEndDocumentDelegate = null;
      m_OnStartDocumentDelegate = null;
      m_OnConnectionFailDelegate = null;
      m_OnDisconnectDelegate = null;
      m_OnConnectDelegate = null;
    }
  }

}
