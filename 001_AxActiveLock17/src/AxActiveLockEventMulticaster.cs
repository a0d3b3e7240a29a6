/*
 * Forwards each event from the ActiveLock17 __ActiveLock interface to the AxActiveLock parent's
 * matching Raise method, passing the parent as sender. For events with ref parameters, it wraps
 * the values in an event object, raises it, then copies the fields back.
 */
namespace AxActiveLock17 {
    using System;
    using System.Windows.Forms;


    public class AxActiveLockEventMulticaster: ActiveLock17.__ActiveLock {
        private AxActiveLock parent;
        public AxActiveLockEventMulticaster(AxActiveLock parent) {
            this.parent = parent;
        }
        public virtual void InvalidDate() {    
            parent.RaiseOnInvalidDate(parent, new EventArgs());
        }
        public virtual void Transference(ref bool wasSuccessful, ref string liberationKey) {    
             __ActiveLock_TransferenceEvent e = new __ActiveLock_TransferenceEvent(wasSuccessful, liberationKey);
            parent.RaiseOnTransference(parent, e);
            // Copying back after raising lets handlers change both values seen by the caller.
            wasSuccessful = e.wasSuccessful;
            liberationKey = e.liberationKey;
        }
        public virtual void Registration(ref bool wasSuccessful) {    
             __ActiveLock_RegistrationEvent e = new __ActiveLock_RegistrationEvent(wasSuccessful);
            parent.RaiseOnRegistration(parent, e);
            wasSuccessful = e.wasSuccessful;
        }
    }

}
