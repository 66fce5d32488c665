#pragma warning disable 1591

namespace AxQuadator
{
    using System;
    using System.Windows.Forms;
    
    /// <summary>
    /// Multicast event delegate for RENVINIA3270XEvents.
    /// </summary>
    public class AxRENVINIA3270XEventMulticaster : Quadator.ITNBXEvents {

        /// <summary>
        /// Parent control reference.
        /// </summary>
        private AxRENVINIA3270X parent;
        
        /// <summary>
        /// Constructs a Multicast event delegate.
        /// </summary>
        /// <param name="parent">Parent control reference.</param>
        public AxRENVINIA3270XEventMulticaster(AxRENVINIA3270X parent) {
            // save the parent for event generation
            this.parent = parent;
        }
        
        /// <summary>
        /// On and off are separate calls, each forwarded to its own Raise method. Crossing the two
        /// would invert the alert the form sees.
        /// </summary>
        public virtual void OnMessageWaitingOff() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnMessageWaitingOff(parent, e);
        }
        
        public virtual void OnMessageWaitingOn() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnMessageWaitingOn(parent, e);
        }
        
        public virtual void OnSendAid() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnSendAid(parent, e);
        }
        
        public virtual void OnSystemUnLock() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnSystemUnLock(parent, e);
        }
        
        /// <summary>
        /// Lock and unlock come as two separate calls with no state argument. A handler that tracks
        /// the lock must record which of the two arrived last.
        /// </summary>
        public virtual void OnSystemLock() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnSystemLock(parent, e);
        }
        
        /// <summary>
        /// Every method here is virtual, so a subclass can override one to change or suppress a
        /// single forwarded event without touching the rest.
        /// </summary>
        public virtual void OnScreenChange() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnScreenChange(parent, e);
        }
        
        public virtual void OnSessionState() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnSessionState(parent, e);
        }
        
        public virtual void OnDisconnect() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnDisconnect(parent, e);
        }
        
        public virtual void OnConnectionFail() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnConnectionFail(parent, e);
        }
        
        /// <summary>
        /// The interface passes no data with this event, so a new empty EventArgs is made on every
        /// call. The parent control, not this forwarder, is given as sender, so the form's handlers
        /// see the control that raised it.
        /// </summary>
        public virtual void OnConnect() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnConnect(parent, e);
        }
    }
    
    /// <summary>
    /// Multicast event delegate for RenviniaXIndFileEvents.
    /// </summary>
    public class AxRenviniaXIndFileEventMulticaster : Quadator.IRenviniaXIndFileEvents {

        /// <summary>
        /// Parent control reference.
        /// </summary>
        private AxRenviniaXIndFile parent;
        
        /// <summary>
        /// Constructs a Multicast event delegate.
        /// </summary>
        /// <param name="parent">Parent control reference.</param>
        public AxRenviniaXIndFileEventMulticaster(AxRenviniaXIndFile parent) {
            // save the parent for event generation
            this.parent = parent;
        }
        
        /// <summary>
        /// The file-transfer forwarder follows the same pattern, with the AxRenviniaXIndFile parent as
        /// sender. The parent is set only in the constructor and never checked, so a null parent
        /// throws on the first event.
        /// </summary>
        public virtual void OnAborting() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnAborting(parent, e);
        }
        
        public virtual void OnComplete() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnComplete(parent, e);
        }
        
        public virtual void OnRunning() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnRunning(parent, e);
        }
        
        /// <summary>
        /// No length value comes with this call, and the EventArgs passed on is empty.
        /// </summary>
        public virtual void OnUpdateLength() {
            // translate the input parameters into sender, event args
            System.EventArgs e = new System.EventArgs();
            // hand off the result to the parent to call any user delegates
            parent.RaiseOnOnUpdateLength(parent, e);
        }
    }
}

#pragma warning restore 1591
