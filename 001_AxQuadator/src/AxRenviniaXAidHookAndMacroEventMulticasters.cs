/*
 * Turns calls on the Quadator event interfaces into calls on the control that owns each
 * multicaster. Every interface method wraps its input in an event object and passes it, with the
 * stored control as sender, to that control's matching RaiseOnOn method. Only the key callback
 * carries data and a result: its string travels in an IRenviniaXAidHookEvents_OnAidKeyEvent, and
 * RaiseOnOnAidKey's bool is returned to the caller.
 */
namespace AxQuadator {
    using System;
    using System.Windows.Forms;
    
    
    public class IRenviniaXAidHookEvents_OnAidKeyEvent {
        
        public string value;
        
        public IRenviniaXAidHookEvents_OnAidKeyEvent(string value) {
            this.value = value;
        }
    }
    
    public delegate bool IRenviniaXAidHookEvents_OnAidKeyEventHandler(object sender, IRenviniaXAidHookEvents_OnAidKeyEvent e);
    
    public class AxRenviniaXAidHookEventMulticaster : Quadator.IRenviniaXAidHookEvents {
        
        private AxRenviniaXAidHook parent;
        
        /// <summary>
        /// The parent is stored without a null check, so a null parent fails only when an event
        /// method calls through it.
        /// </summary>
        public AxRenviniaXAidHookEventMulticaster(AxRenviniaXAidHook parent) {
            this.parent = parent;
        }
        
        public virtual bool OnAidKey(string value) {
            IRenviniaXAidHookEvents_OnAidKeyEvent e = new IRenviniaXAidHookEvents_OnAidKeyEvent(value);
            return this.parent.RaiseOnOnAidKey(this.parent, e);
        }
    }
    
    public class AxRenviniaXMacroEventMulticaster : Quadator.IRenviniaXMacroEvents {
        
        private AxRenviniaXMacro parent;
        
        public AxRenviniaXMacroEventMulticaster(AxRenviniaXMacro parent) {
            this.parent = parent;
        }
        
        public virtual void OnStopPlaying() {
            // A new EventArgs is made for each call because these four events carry no data.
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnStopPlaying(this.parent, e);
        }
        
        public virtual void OnStartPlaying() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnStartPlaying(this.parent, e);
        }
        
        public virtual void OnStopRecording() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnStopRecording(this.parent, e);
        }
        
        public virtual void OnStartRecording() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnStartRecording(this.parent, e);
        }
    }
}
