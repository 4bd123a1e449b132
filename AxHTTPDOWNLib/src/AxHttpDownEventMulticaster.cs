/*
 * Relays the HttpDown control's COM event callbacks to its managed wrapper: each callback packs
 * its arguments into an event-args object and calls the matching Raise method on the parent,
 * passing the parent as sender so handlers see the wrapper, not this sink.
 */
namespace AxHTTPDOWNLib {
    
    
    /// <summary>
    /// With ClassInterfaceType.None, no class interface is generated, so COM reaches this object
    /// only through _DHttpDownEvents.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxHttpDownEventMulticaster : HTTPDOWNLib._DHttpDownEvents {
        
        /// <summary>
        /// Set once by the constructor; every callback raises its event on this object.
        /// </summary>
        private AxHttpDown parent;
        public AxHttpDownEventMulticaster(AxHttpDown parent) {
            this.parent = parent;
        }
        public virtual void OnError(int nErrorCode, string pszError) {
            _DHttpDownEvents_OnErrorEvent e = new _DHttpDownEvents_OnErrorEvent(nErrorCode, pszError);
            parent.RaiseOnOnError(parent, e);
        }
        
        public virtual void OnProgressChange(int nTaskId, int nPercentage, int nRecvBytes) {
            _DHttpDownEvents_OnProgressChangeEvent e = new _DHttpDownEvents_OnProgressChangeEvent(nTaskId, nPercentage, nRecvBytes);
            parent.RaiseOnOnProgressChange(parent, e);
        }
        
        public virtual void OnTaskComplate(int nTaskId) {
            _DHttpDownEvents_OnTaskComplateEvent e = new _DHttpDownEvents_OnTaskComplateEvent(nTaskId);
            parent.RaiseOnOnTaskComplate(parent, e);
        }
        
        public virtual void OnAllTaskComplate() {
            // This callback has no arguments, so handlers get an empty EventArgs.
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnAllTaskComplate(parent, e);
        }
        
        public virtual void OnTaskStart(int nTaskId) {
            _DHttpDownEvents_OnTaskStartEvent e = new _DHttpDownEvents_OnTaskStartEvent(nTaskId);
            parent.RaiseOnOnTaskStart(parent, e);
        }
    }
}
