/*
 * Receives the six callbacks of the Quadator.IRenvinia3287XEvents interface and forwards each one
 * to the matching RaiseOn method of the owning ActiveXSessionControl. Each callback carries no
 * data, so every forward sends a new, empty EventArgs.
 */
#pragma warning disable 1591

namespace AxQuadator
{

    public class AxRenvinia3287XEventMulticaster : Quadator.IRenvinia3287XEvents
    {

        /// <summary>
        /// The parent is stored without a null check, so a null parent makes every later callback
        /// throw NullReferenceException.
        /// </summary>
        public AxRenvinia3287XEventMulticaster(ActiveXSessionControl parent)
        {
            this.parent = parent;
        }

        public virtual void OnDisconnect()
        {
            // The parent, not this object, is passed as sender, so handlers see the control
            // itself.
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnDisconnect(this.parent, e);
        }

        public virtual void OnConnectionFail()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnConnectionFail(this.parent, e);
        }

        public virtual void OnConnect()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnConnect(this.parent, e);
        }

        public virtual void OnDataAvailable()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnDataAvailable(this.parent, e);
        }

        public virtual void OnEndDocument()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnEndDocument(this.parent, e);
        }

        public virtual void OnStartDocument()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnStartDocument(this.parent, e);
        }

        private ActiveXSessionControl parent;
    }
}
