/*
 * Receives events from the TNBX COM object through the ITNBXEvents interface and passes each one
 * to the matching delegate field. Each event method invokes its own field only if that field is
 * set, and otherwise returns without doing anything. With ClassInterfaceType.None, COM sees only
 * the implemented ITNBXEvents interface and no generated class interface.
 */
namespace Quadator
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Forwards TNBX COM events to the registered delegates.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class ITNBXEvents_SinkHelper : ITNBXEvents
    {
        /// <summary>
        /// Holds an integer that starts at zero; nothing in this class reads or changes it
        /// afterwards.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Each of these public delegate fields pairs with exactly one event method below, and
        /// other code sets or clears them directly, because the class has no registration method.
        /// </summary>
        public ITNBXEvents_OnMessageWaitingOffEventHandler m_OnMessageWaitingOffDelegate;
        public ITNBXEvents_OnMessageWaitingOnEventHandler m_OnMessageWaitingOnDelegate;
        public ITNBXEvents_OnSendAidEventHandler m_OnSendAidDelegate;
        public ITNBXEvents_OnSystemUnLockEventHandler m_OnSystemUnLockDelegate;
        public ITNBXEvents_OnSystemLockEventHandler m_OnSystemLockDelegate;
        public ITNBXEvents_OnScreenChangeEventHandler m_OnScreenChangeDelegate;
        public ITNBXEvents_OnSessionStateEventHandler m_OnSessionStateDelegate;
        public ITNBXEvents_OnDisconnectEventHandler m_OnDisconnectDelegate;
        public ITNBXEvents_OnConnectionFailEventHandler m_OnConnectionFailDelegate;
        public ITNBXEvents_OnConnectEventHandler m_OnConnectDelegate;

        /// <summary>
        /// Being internal, only code in this assembly can create the sink, and it starts with every
        /// delegate null, so all events are ignored until a handler is assigned.
        /// </summary>
        internal ITNBXEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnMessageWaitingOffDelegate = null;
            m_OnMessageWaitingOnDelegate = null;
            m_OnSendAidDelegate = null;
            m_OnSystemUnLockDelegate = null;
            m_OnSystemLockDelegate = null;
            m_OnScreenChangeDelegate = null;
            m_OnSessionStateDelegate = null;
            m_OnDisconnectDelegate = null;
            m_OnConnectionFailDelegate = null;
            m_OnConnectDelegate = null;
        }

        public void OnMessageWaitingOff()
        {
            // Without this check, an event that arrives before a handler is assigned would throw a
            // NullReferenceException back into the COM caller.
            if (m_OnMessageWaitingOffDelegate != null)
            {
                m_OnMessageWaitingOffDelegate();
            }
        }

        public void OnMessageWaitingOn()
        {
            if (m_OnMessageWaitingOnDelegate != null)
            {
                m_OnMessageWaitingOnDelegate();
            }
        }

        public void OnSendAid()
        {
            if (m_OnSendAidDelegate != null)
            {
                m_OnSendAidDelegate();
            }
        }

        public void OnSystemUnLock()
        {
            if (m_OnSystemUnLockDelegate != null)
            {
                m_OnSystemUnLockDelegate();
            }
        }

        public void OnSystemLock()
        {
            if (m_OnSystemLockDelegate != null)
            {
                m_OnSystemLockDelegate();
            }
        }

        public void OnScreenChange()
        {
            if (m_OnScreenChangeDelegate != null)
            {
                m_OnScreenChangeDelegate();
            }
        }

        public void OnSessionState()
        {
            if (m_OnSessionStateDelegate != null)
            {
                m_OnSessionStateDelegate();
            }
        }

        public void OnDisconnect()
        {
            if (m_OnDisconnectDelegate != null)
            {
                m_OnDisconnectDelegate();
            }
        }

        public void OnConnectionFail()
        {
            if (m_OnConnectionFailDelegate != null)
            {
                m_OnConnectionFailDelegate();
            }
        }

        public void OnConnect()
        {
            // The connect event follows the same pattern, and no event passes any arguments to its
            // handler.
            if (m_OnConnectDelegate != null)
            {
                m_OnConnectDelegate();
            }
        }
    }
}
